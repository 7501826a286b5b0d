Partial Class iServicios
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(iServicios))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarYAgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCódigoDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfectanATodoElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblvtasalocal = New System.Windows.Forms.Label()
        Me.lnldicelo = New System.Windows.Forms.Label()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.lblcostohistoric = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.lblcostofullMain = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lblbcambio = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCostoOtrMoney = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lblpcosto1 = New System.Windows.Forms.Label()
        Me.lblcfor = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblenfact = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtprcosto2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblprcosto2 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtprcosto1 = New System.Windows.Forms.TextBox()
        Me.lblprcosto1 = New System.Windows.Forms.Label()
        Me.txtcostfact = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cmbimpresion = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.cmbambito = New System.Windows.Forms.ComboBox()
        Me.txtdepartamento = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblhoyentratotal = New System.Windows.Forms.Label()
        Me.lblhoyentra = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txthoytotal = New System.Windows.Forms.Label()
        Me.txthoysale = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblutimafecha = New System.Windows.Forms.Label()
        Me.TextBox42 = New System.Windows.Forms.Label()
        Me.txtcostosalidas = New System.Windows.Forms.Label()
        Me.txtprosalida = New System.Windows.Forms.Label()
        Me.txtcostorealvendido = New System.Windows.Forms.Label()
        Me.txtsalidas = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.cmdnuevoaparta = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Ultimos10MovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AñoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AñoAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprt1 = New System.Windows.Forms.ToolStripButton()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblquebusca = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(774, 24)
        Me.MenuStrip1.TabIndex = 166
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorListadoToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CancelarToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPorListadoToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por listado"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Enabled = False
        Me.GuardarToolStripMenuItem.Image = My.Resources.Resources.disk
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GuardarToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.GuardarToolStripMenuItem.Text = "&Guardar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Enabled = False
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CancelarToolStripMenuItem.Text = "&Cancelar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarYAgregarToolStripMenuItem, Me.ModificarCódigoDeProductoToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem})
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EdiciónToolStripMenuItem.Text = "&Edición"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        Me.ModificarYAgregarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ModificarYAgregarToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.ModificarYAgregarToolStripMenuItem.Text = "&Modificar Datos"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "Cambiar Código de Servicio"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        Me.EliminarProductoToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar &Servicio"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        Me.DuplicarImagenDeProductoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.DuplicarImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Datos de Producto Anterior"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Size = New System.Drawing.Size(286, 22)
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfectanATodoElInventarioToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.AvanzadosToolStripMenuItem.Text = "Otras Opciones"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        Me.AfectanATodoElInventarioToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan a todos los Servicios"
        '
        'AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem
        '
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Name = "AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem"
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Text = "Edición avanzada de Servicios"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem2.Text = "Imprimir Listado"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem3.Text = "Exportar Listado"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(774, 587)
        Me.TableLayoutPanel2.TabIndex = 212
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.ToolStripSeparator2, Me.ToolStripButton8, Me.btnrevisar, Me.ToolStripButton9, Me.ToolStripSeparator7, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator3, Me.btninicia, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(774, 39)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Image = My.Resources.Resources.page_white
        Me.button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(36, 36)
        Me.button2.ToolTipText = "Crear Nuevo Servicio"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.control_repeat
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Actualiza el Servicio Actual"
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = My.Resources.Resources.style_edit
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(36, 36)
        Me.btnrevisar.ToolTipText = "Editar Datos del Servicio Seleccionado"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.cross
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Eliminar Servicio"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(94, 36)
        Me.cmdcancel.Text = "&Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(92, 36)
        Me.cmdsalvar.Text = "&Guardar"
        Me.cmdsalvar.ToolTipText = "Guardar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btninicia
        '
        Me.btninicia.Image = My.Resources.Resources.duplicar1
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(36, 36)
        Me.btninicia.ToolTipText = "Duplicar Datos del Servicio"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.spellcheck
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Cambiar Codigo de Servicio"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 36)
        Me.ToolStripButton1.Text = "Ayuda"
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 77)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(774, 510)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.lblvtasalocal)
        Me.TabPage1.Controls.Add(Me.lnldicelo)
        Me.TabPage1.Controls.Add(Me.lblpciva)
        Me.TabPage1.Controls.Add(Me.Label150)
        Me.TabPage1.Controls.Add(Me.lblcostohistoric)
        Me.TabPage1.Controls.Add(Me.Label118)
        Me.TabPage1.Controls.Add(Me.lblcostofullMain)
        Me.TabPage1.Controls.Add(Me.Label116)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.lblbcambio)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lblCostoOtrMoney)
        Me.TabPage1.Controls.Add(Me.Label94)
        Me.TabPage1.Controls.Add(Me.lblpcosto1)
        Me.TabPage1.Controls.Add(Me.lblcfor)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.TabPage1.Controls.Add(Me.lblenfact)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.txtprcosto2)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.lblprcosto2)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtprcosto1)
        Me.TabPage1.Controls.Add(Me.lblprcosto1)
        Me.TabPage1.Controls.Add(Me.txtcostfact)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.cmbimpresion)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmbiva)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txteiva1)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label108)
        Me.TabPage1.Controls.Add(Me.Label107)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.cmbmonedappal)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.lblpreciop1)
        Me.TabPage1.Controls.Add(Me.lblpreciop2)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label100)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.cmbambito)
        Me.TabPage1.Controls.Add(Me.txtdepartamento)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.txtpr2)
        Me.TabPage1.Controls.Add(Me.txtpr1)
        Me.TabPage1.Controls.Add(Me.txtprecio2)
        Me.TabPage1.Controls.Add(Me.txtprecio1)
        Me.TabPage1.Controls.Add(Me.txtdescribe)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(766, 480)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Descripción del Servicio"
        '
        'lblvtasalocal
        '
        Me.lblvtasalocal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblvtasalocal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvtasalocal.ForeColor = System.Drawing.Color.Red
        Me.lblvtasalocal.Location = New System.Drawing.Point(495, 59)
        Me.lblvtasalocal.Name = "lblvtasalocal"
        Me.lblvtasalocal.Size = New System.Drawing.Size(126, 20)
        Me.lblvtasalocal.TabIndex = 550
        Me.lblvtasalocal.Text = "0"
        Me.lblvtasalocal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblvtasalocal.Visible = False
        '
        'lnldicelo
        '
        Me.lnldicelo.AutoSize = True
        Me.lnldicelo.BackColor = System.Drawing.Color.Transparent
        Me.lnldicelo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnldicelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnldicelo.Location = New System.Drawing.Point(249, 280)
        Me.lnldicelo.Name = "lnldicelo"
        Me.lnldicelo.Size = New System.Drawing.Size(332, 13)
        Me.lnldicelo.TabIndex = 549
        Me.lnldicelo.Text = "Pulse (F2) Para Desbloquear campo de Porcentaje de Ganancia"
        Me.lnldicelo.Visible = False
        '
        'lblpciva
        '
        Me.lblpciva.AutoSize = True
        Me.lblpciva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpciva.ForeColor = System.Drawing.Color.Red
        Me.lblpciva.Location = New System.Drawing.Point(8, 276)
        Me.lblpciva.Name = "lblpciva"
        Me.lblpciva.Size = New System.Drawing.Size(80, 17)
        Me.lblpciva.TabIndex = 548
        Me.lblpciva.Text = "Iva Incluido"
        '
        'Label150
        '
        Me.Label150.BackColor = System.Drawing.Color.DimGray
        Me.Label150.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label150.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label150.Location = New System.Drawing.Point(574, 217)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(160, 13)
        Me.Label150.TabIndex = 547
        Me.Label150.Text = "Ultimo Costo full en Moneda Principal"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostohistoric
        '
        Me.lblcostohistoric.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcostohistoric.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcostohistoric.ForeColor = System.Drawing.Color.Maroon
        Me.lblcostohistoric.Location = New System.Drawing.Point(574, 229)
        Me.lblcostohistoric.Name = "lblcostohistoric"
        Me.lblcostohistoric.Size = New System.Drawing.Size(160, 12)
        Me.lblcostohistoric.TabIndex = 546
        Me.lblcostohistoric.Text = "0"
        Me.lblcostohistoric.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Gray
        Me.Label118.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label118.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label118.Location = New System.Drawing.Point(369, 165)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(50, 51)
        Me.Label118.TabIndex = 545
        Me.Label118.Text = "Bs.$$$"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.BackColor = System.Drawing.Color.DarkGray
        Me.lblcostofullMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblcostofullMain.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblcostofullMain.ForeColor = System.Drawing.Color.White
        Me.lblcostofullMain.Location = New System.Drawing.Point(466, 153)
        Me.lblcostofullMain.Name = "lblcostofullMain"
        Me.lblcostofullMain.Size = New System.Drawing.Size(209, 36)
        Me.lblcostofullMain.TabIndex = 544
        Me.lblcostofullMain.Text = "0"
        Me.lblcostofullMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.Color.DimGray
        Me.Label116.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label116.Location = New System.Drawing.Point(466, 109)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(268, 13)
        Me.Label116.TabIndex = 543
        Me.Label116.Text = "Costo final luego de gastos directos e indirectos"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label91.ForeColor = System.Drawing.Color.Gray
        Me.Label91.Location = New System.Drawing.Point(495, 86)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(110, 17)
        Me.Label91.TabIndex = 542
        Me.Label91.Text = "Valor de Cambio"
        '
        'lblbcambio
        '
        Me.lblbcambio.AutoSize = True
        Me.lblbcambio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbcambio.ForeColor = System.Drawing.Color.Red
        Me.lblbcambio.Location = New System.Drawing.Point(612, 86)
        Me.lblbcambio.Name = "lblbcambio"
        Me.lblbcambio.Size = New System.Drawing.Size(15, 17)
        Me.lblbcambio.TabIndex = 541
        Me.lblbcambio.Text = "0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DarkGray
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(677, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 36)
        Me.Label2.TabIndex = 540
        Me.Label2.Text = "Bs.$$$"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCostoOtrMoney
        '
        Me.lblCostoOtrMoney.BackColor = System.Drawing.Color.Gray
        Me.lblCostoOtrMoney.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCostoOtrMoney.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblCostoOtrMoney.ForeColor = System.Drawing.Color.White
        Me.lblCostoOtrMoney.Location = New System.Drawing.Point(466, 191)
        Me.lblCostoOtrMoney.Name = "lblCostoOtrMoney"
        Me.lblCostoOtrMoney.Size = New System.Drawing.Size(209, 25)
        Me.lblCostoOtrMoney.TabIndex = 539
        Me.lblCostoOtrMoney.Text = "0"
        Me.lblCostoOtrMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.DimGray
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(270, 123)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(149, 13)
        Me.Label94.TabIndex = 538
        Me.Label94.Text = "Costo calculado al Cambio"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpcosto1
        '
        Me.lblpcosto1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpcosto1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcosto1.ForeColor = System.Drawing.Color.White
        Me.lblpcosto1.Location = New System.Drawing.Point(270, 137)
        Me.lblpcosto1.Name = "lblpcosto1"
        Me.lblpcosto1.Size = New System.Drawing.Size(98, 25)
        Me.lblpcosto1.TabIndex = 536
        Me.lblpcosto1.Text = "0"
        Me.lblpcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcfor
        '
        Me.lblcfor.BackColor = System.Drawing.Color.DarkGray
        Me.lblcfor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcfor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcfor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcfor.Location = New System.Drawing.Point(369, 137)
        Me.lblcfor.Name = "lblcfor"
        Me.lblcfor.Size = New System.Drawing.Size(50, 25)
        Me.lblcfor.TabIndex = 537
        Me.lblcfor.Text = "Bs.$$$"
        Me.lblcfor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.DimGray
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(117, 123)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(151, 13)
        Me.Label92.TabIndex = 535
        Me.Label92.Text = "Costo explícito de factura"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Gray
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(677, 191)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(57, 25)
        Me.Label57.TabIndex = 534
        Me.Label57.Text = "Bs.$$$"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblenfact
        '
        Me.lblenfact.BackColor = System.Drawing.Color.Gray
        Me.lblenfact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblenfact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenfact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblenfact.Location = New System.Drawing.Point(218, 137)
        Me.lblenfact.Name = "lblenfact"
        Me.lblenfact.Size = New System.Drawing.Size(50, 25)
        Me.lblenfact.TabIndex = 533
        Me.lblenfact.Text = "Bs.$$$"
        Me.lblenfact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Gainsboro
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Location = New System.Drawing.Point(3, 123)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(112, 39)
        Me.Label90.TabIndex = 532
        Me.Label90.Text = "Costo Factura"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprcosto2
        '
        Me.txtprcosto2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtprcosto2.Location = New System.Drawing.Point(117, 191)
        Me.txtprcosto2.MaxLength = 8
        Me.txtprcosto2.Name = "txtprcosto2"
        Me.txtprcosto2.ReadOnly = True
        Me.txtprcosto2.Size = New System.Drawing.Size(71, 25)
        Me.txtprcosto2.TabIndex = 529
        Me.txtprcosto2.Tag = "."
        Me.txtprcosto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(3, 191)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 25)
        Me.Label8.TabIndex = 526
        Me.Label8.Text = "% Indirectos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprcosto2
        '
        Me.lblprcosto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblprcosto2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprcosto2.ForeColor = System.Drawing.Color.White
        Me.lblprcosto2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto2.Location = New System.Drawing.Point(191, 191)
        Me.lblprcosto2.Name = "lblprcosto2"
        Me.lblprcosto2.Size = New System.Drawing.Size(177, 25)
        Me.lblprcosto2.TabIndex = 528
        Me.lblprcosto2.Text = "Precio xxx"
        Me.lblprcosto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Font = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(3, 165)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 25)
        Me.Label33.TabIndex = 527
        Me.Label33.Text = "% Directos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprcosto1
        '
        Me.txtprcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtprcosto1.Location = New System.Drawing.Point(117, 165)
        Me.txtprcosto1.MaxLength = 8
        Me.txtprcosto1.Name = "txtprcosto1"
        Me.txtprcosto1.ReadOnly = True
        Me.txtprcosto1.Size = New System.Drawing.Size(71, 25)
        Me.txtprcosto1.TabIndex = 525
        Me.txtprcosto1.Tag = "."
        Me.txtprcosto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblprcosto1
        '
        Me.lblprcosto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblprcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprcosto1.ForeColor = System.Drawing.Color.White
        Me.lblprcosto1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto1.Location = New System.Drawing.Point(191, 165)
        Me.lblprcosto1.Name = "lblprcosto1"
        Me.lblprcosto1.Size = New System.Drawing.Size(177, 25)
        Me.lblprcosto1.TabIndex = 524
        Me.lblprcosto1.Text = "Precio xxx"
        Me.lblprcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcostfact
        '
        Me.txtcostfact.Location = New System.Drawing.Point(117, 137)
        Me.txtcostfact.MaxLength = 15
        Me.txtcostfact.Name = "txtcostfact"
        Me.txtcostfact.ReadOnly = True
        Me.txtcostfact.Size = New System.Drawing.Size(98, 25)
        Me.txtcostfact.TabIndex = 523
        Me.txtcostfact.Tag = "."
        Me.txtcostfact.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(5, 221)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(563, 21)
        Me.Label13.TabIndex = 522
        Me.Label13.Text = "Porcentaje total"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(466, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(268, 27)
        Me.Label11.TabIndex = 521
        Me.Label11.Text = "Precio de Costo Full"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(2, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 25)
        Me.Label9.TabIndex = 530
        Me.Label9.Text = "Equivalencia"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(3, 57)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(735, 25)
        Me.Label113.TabIndex = 520
        Me.Label113.Text = "Precio de Costo y Calculos"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 460)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 25)
        Me.Label7.TabIndex = 493
        Me.Label7.Text = "Tipo de Servicio"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(4, 431)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(730, 25)
        Me.Label6.TabIndex = 492
        Me.Label6.Text = "Ambito del servicio"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Gainsboro
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(352, 399)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(184, 25)
        Me.Label114.TabIndex = 491
        Me.Label114.Text = "Ubicación"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.SteelBlue
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(351, 370)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(383, 25)
        Me.Label59.TabIndex = 490
        Me.Label59.Text = "Impresión de Comandas"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbimpresion
        '
        Me.cmbimpresion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbimpresion.Enabled = False
        Me.cmbimpresion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbimpresion.FormattingEnabled = True
        Me.cmbimpresion.Location = New System.Drawing.Point(542, 399)
        Me.cmbimpresion.MaxLength = 1
        Me.cmbimpresion.Name = "cmbimpresion"
        Me.cmbimpresion.Size = New System.Drawing.Size(192, 25)
        Me.cmbimpresion.TabIndex = 489
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 400)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 25)
        Me.Label12.TabIndex = 484
        Me.Label12.Text = "IVA"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbiva
        '
        Me.cmbiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbiva.Enabled = False
        Me.cmbiva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbiva.FormattingEnabled = True
        Me.cmbiva.Location = New System.Drawing.Point(172, 400)
        Me.cmbiva.MaxLength = 5
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.Size = New System.Drawing.Size(123, 25)
        Me.cmbiva.TabIndex = 483
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 370)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(292, 25)
        Me.Label3.TabIndex = 482
        Me.Label3.Text = "Impuesto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txteiva1
        '
        Me.txteiva1.BackColor = System.Drawing.Color.DarkGray
        Me.txteiva1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txteiva1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteiva1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txteiva1.Location = New System.Drawing.Point(479, 313)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Size = New System.Drawing.Size(50, 51)
        Me.txteiva1.TabIndex = 481
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Silver
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(2, 313)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 25)
        Me.Label14.TabIndex = 456
        Me.Label14.Text = "Precio 1 (PVP)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.DimGray
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(117, 299)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(151, 13)
        Me.Label110.TabIndex = 480
        Me.Label110.Text = "Precio definido como principal"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gainsboro
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(2, 339)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 25)
        Me.Label15.TabIndex = 457
        Me.Label15.Text = "Precio 2 (Mayor)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.DimGray
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label108.Location = New System.Drawing.Point(270, 299)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(149, 13)
        Me.Label108.TabIndex = 479
        Me.Label108.Text = "Precio calculado al Cambio"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.DimGray
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(478, 298)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(51, 14)
        Me.Label107.TabIndex = 478
        Me.Label107.Text = "% Impuesto"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.DimGray
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label106.Location = New System.Drawing.Point(421, 298)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(56, 14)
        Me.Label106.TabIndex = 477
        Me.Label106.Text = "% Ganancia"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedappal.Enabled = False
        Me.cmbmonedappal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedappal.FormattingEnabled = True
        Me.cmbmonedappal.Location = New System.Drawing.Point(117, 86)
        Me.cmbmonedappal.MaxLength = 5
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Size = New System.Drawing.Size(302, 25)
        Me.cmbmonedappal.TabIndex = 463
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Gray
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(218, 313)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 25)
        Me.Label73.TabIndex = 464
        Me.Label73.Text = "Bs.$$$"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Gray
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(218, 339)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 25)
        Me.Label75.TabIndex = 465
        Me.Label75.Text = "Bs.$$$"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop1.ForeColor = System.Drawing.Color.White
        Me.lblpreciop1.Location = New System.Drawing.Point(270, 313)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop1.TabIndex = 468
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop2.ForeColor = System.Drawing.Color.White
        Me.lblpreciop2.Location = New System.Drawing.Point(270, 339)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop2.TabIndex = 469
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.DarkRed
        Me.Label17.Location = New System.Drawing.Point(535, 299)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(148, 64)
        Me.Label17.TabIndex = 460
        Me.Label17.Text = "Formula de Precios de Venta: Costo + Ganancia + Iva"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.DarkGray
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(369, 313)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(50, 25)
        Me.Label100.TabIndex = 472
        Me.Label100.Text = "Bs.$$$"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.DarkGray
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label99.Location = New System.Drawing.Point(369, 339)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 25)
        Me.Label99.TabIndex = 473
        Me.Label99.Text = "Bs.$$$"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 25)
        Me.Label4.TabIndex = 424
        Me.Label4.Text = "Descripción"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 425
        Me.Label5.Text = "Departamento"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.SteelBlue
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(3, 251)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(731, 25)
        Me.Label112.TabIndex = 426
        Me.Label112.Text = "Precios de Venta"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbambito
        '
        Me.cmbambito.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbambito.Enabled = False
        Me.cmbambito.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbambito.FormattingEnabled = True
        Me.cmbambito.Location = New System.Drawing.Point(172, 459)
        Me.cmbambito.MaxLength = 1
        Me.cmbambito.Name = "cmbambito"
        Me.cmbambito.Size = New System.Drawing.Size(159, 25)
        Me.cmbambito.TabIndex = 18
        '
        'txtdepartamento
        '
        Me.txtdepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdepartamento.Location = New System.Drawing.Point(117, 29)
        Me.txtdepartamento.MaxLength = 70
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.ReadOnly = True
        Me.txtdepartamento.Size = New System.Drawing.Size(278, 25)
        Me.txtdepartamento.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label35.ForeColor = System.Drawing.Color.DarkRed
        Me.Label35.Location = New System.Drawing.Point(27, 250)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(621, 23)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "Formula de Precios de Venta: Costo + Ganancia + Iva"
        '
        'txtpr2
        '
        Me.txtpr2.Location = New System.Drawing.Point(421, 339)
        Me.txtpr2.MaxLength = 8
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Size = New System.Drawing.Size(56, 25)
        Me.txtpr2.TabIndex = 10
        Me.txtpr2.Tag = "."
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(421, 313)
        Me.txtpr1.MaxLength = 8
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Size = New System.Drawing.Size(56, 25)
        Me.txtpr1.TabIndex = 8
        Me.txtpr1.Tag = "."
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtprecio2
        '
        Me.txtprecio2.Location = New System.Drawing.Point(117, 339)
        Me.txtprecio2.MaxLength = 15
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio2.TabIndex = 9
        Me.txtprecio2.Tag = "."
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(117, 313)
        Me.txtprecio1.MaxLength = 15
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio1.TabIndex = 7
        Me.txtprecio1.Tag = "."
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdescribe
        '
        Me.txtdescribe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdescribe.Location = New System.Drawing.Point(117, 3)
        Me.txtdescribe.MaxLength = 199
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Size = New System.Drawing.Size(565, 25)
        Me.txtdescribe.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(761, 410)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Estadistica de Movimiento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(755, 404)
        Me.TableLayoutPanel1.TabIndex = 113
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(749, 398)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblhoyentratotal)
        Me.TabPage3.Controls.Add(Me.lblhoyentra)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txthoytotal)
        Me.TabPage3.Controls.Add(Me.txthoysale)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label98)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.lblutimafecha)
        Me.TabPage3.Controls.Add(Me.TextBox42)
        Me.TabPage3.Controls.Add(Me.txtcostosalidas)
        Me.TabPage3.Controls.Add(Me.txtprosalida)
        Me.TabPage3.Controls.Add(Me.txtcostorealvendido)
        Me.TabPage3.Controls.Add(Me.txtsalidas)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(741, 368)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Movimiento de Producto"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lblhoyentratotal
        '
        Me.lblhoyentratotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhoyentratotal.ForeColor = System.Drawing.Color.Blue
        Me.lblhoyentratotal.Location = New System.Drawing.Point(266, 206)
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        Me.lblhoyentratotal.Size = New System.Drawing.Size(109, 23)
        Me.lblhoyentratotal.TabIndex = 266
        Me.lblhoyentratotal.Text = "0"
        Me.lblhoyentratotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhoyentra
        '
        Me.lblhoyentra.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhoyentra.ForeColor = System.Drawing.Color.DimGray
        Me.lblhoyentra.Location = New System.Drawing.Point(180, 206)
        Me.lblhoyentra.Name = "lblhoyentra"
        Me.lblhoyentra.Size = New System.Drawing.Size(80, 23)
        Me.lblhoyentra.TabIndex = 265
        Me.lblhoyentra.Text = "0"
        Me.lblhoyentra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Location = New System.Drawing.Point(10, 206)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(164, 23)
        Me.Label53.TabIndex = 264
        Me.Label53.Text = "Reingreso por Devolución"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txthoytotal
        '
        Me.txthoytotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txthoytotal.ForeColor = System.Drawing.Color.Blue
        Me.txthoytotal.Location = New System.Drawing.Point(267, 171)
        Me.txthoytotal.Name = "txthoytotal"
        Me.txthoytotal.Size = New System.Drawing.Size(109, 23)
        Me.txthoytotal.TabIndex = 263
        Me.txthoytotal.Text = "0"
        Me.txthoytotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txthoysale
        '
        Me.txthoysale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txthoysale.ForeColor = System.Drawing.Color.DimGray
        Me.txthoysale.Location = New System.Drawing.Point(180, 171)
        Me.txthoysale.Name = "txthoysale"
        Me.txthoysale.Size = New System.Drawing.Size(80, 23)
        Me.txthoysale.TabIndex = 262
        Me.txthoysale.Text = "0"
        Me.txthoysale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(64, 171)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(111, 23)
        Me.Label47.TabIndex = 261
        Me.Label47.Text = "Salidas por Venta"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.DarkGray
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(7, 238)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(255, 21)
        Me.Label48.TabIndex = 149
        Me.Label48.Text = "Otras Informaciones"
        '
        'Label98
        '
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(152, 34)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(109, 17)
        Me.Label98.TabIndex = 148
        Me.Label98.Text = "Cantidades"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.DarkGray
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(7, 140)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(484, 21)
        Me.Label43.TabIndex = 146
        Me.Label43.Text = "Movimiento diario de Producto del Servicio"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.DarkGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(6, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(484, 21)
        Me.Label41.TabIndex = 145
        Me.Label41.Text = "Movimiento Mensual del Servicio"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(382, 34)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(109, 17)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "Promedio"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(267, 34)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(109, 17)
        Me.Label36.TabIndex = 143
        Me.Label36.Text = "Totales"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblutimafecha
        '
        Me.lblutimafecha.ForeColor = System.Drawing.Color.Blue
        Me.lblutimafecha.Location = New System.Drawing.Point(267, 263)
        Me.lblutimafecha.Name = "lblutimafecha"
        Me.lblutimafecha.Size = New System.Drawing.Size(111, 23)
        Me.lblutimafecha.TabIndex = 142
        Me.lblutimafecha.Text = "Hoy"
        Me.lblutimafecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox42
        '
        Me.TextBox42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TextBox42.ForeColor = System.Drawing.Color.Blue
        Me.TextBox42.Location = New System.Drawing.Point(382, 54)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(109, 23)
        Me.TextBox42.TabIndex = 137
        Me.TextBox42.Text = "0"
        Me.TextBox42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcostosalidas
        '
        Me.txtcostosalidas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtcostosalidas.ForeColor = System.Drawing.Color.Blue
        Me.txtcostosalidas.Location = New System.Drawing.Point(266, 108)
        Me.txtcostosalidas.Name = "txtcostosalidas"
        Me.txtcostosalidas.Size = New System.Drawing.Size(109, 23)
        Me.txtcostosalidas.TabIndex = 136
        Me.txtcostosalidas.Text = "0"
        Me.txtcostosalidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprosalida
        '
        Me.txtprosalida.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtprosalida.ForeColor = System.Drawing.Color.Blue
        Me.txtprosalida.Location = New System.Drawing.Point(381, 108)
        Me.txtprosalida.Name = "txtprosalida"
        Me.txtprosalida.Size = New System.Drawing.Size(109, 23)
        Me.txtprosalida.TabIndex = 132
        Me.txtprosalida.Text = "0"
        Me.txtprosalida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcostorealvendido
        '
        Me.txtcostorealvendido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtcostorealvendido.ForeColor = System.Drawing.Color.Blue
        Me.txtcostorealvendido.Location = New System.Drawing.Point(266, 54)
        Me.txtcostorealvendido.Name = "txtcostorealvendido"
        Me.txtcostorealvendido.Size = New System.Drawing.Size(109, 23)
        Me.txtcostorealvendido.TabIndex = 131
        Me.txtcostorealvendido.Text = "0"
        Me.txtcostorealvendido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsalidas
        '
        Me.txtsalidas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtsalidas.ForeColor = System.Drawing.Color.DimGray
        Me.txtsalidas.Location = New System.Drawing.Point(151, 54)
        Me.txtsalidas.Name = "txtsalidas"
        Me.txtsalidas.Size = New System.Drawing.Size(109, 23)
        Me.txtsalidas.TabIndex = 130
        Me.txtsalidas.Text = "0"
        Me.txtsalidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(64, 266)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(197, 20)
        Me.Label49.TabIndex = 89
        Me.Label49.Text = "Vendido por Ultima Vez el día"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(381, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(109, 17)
        Me.Label46.TabIndex = 83
        Me.Label46.Text = "Promedio"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(10, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(136, 17)
        Me.Label40.TabIndex = 62
        Me.Label40.Text = "Salidas"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(266, 88)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(109, 17)
        Me.Label45.TabIndex = 80
        Me.Label45.Text = "Total Venta"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(741, 368)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Ultimos Movimientos"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.dbhistoric, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(735, 362)
        Me.TableLayoutPanel6.TabIndex = 255
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnuevoaparta, Me.ToolStripSeparator8, Me.tlprt1, Me.tlexport, Me.ToolStripSeparator9, Me.lblquebusca, Me.ToolStripLabel1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(735, 38)
        Me.ToolStrip3.TabIndex = 42
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'cmdnuevoaparta
        '
        Me.cmdnuevoaparta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ultimos10MovimientosToolStripMenuItem, Me.MesActualToolStripMenuItem, Me.MesAnteriorToolStripMenuItem, Me.AñoActualToolStripMenuItem, Me.AñoAnteriorToolStripMenuItem})
        Me.cmdnuevoaparta.Image = My.Resources.Resources.page_white
        Me.cmdnuevoaparta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnuevoaparta.Name = "cmdnuevoaparta"
        Me.cmdnuevoaparta.Size = New System.Drawing.Size(102, 35)
        Me.cmdnuevoaparta.Text = "Opciones"
        Me.cmdnuevoaparta.ToolTipText = "Opciones de Consulta"
        '
        'Ultimos10MovimientosToolStripMenuItem
        '
        Me.Ultimos10MovimientosToolStripMenuItem.Name = "Ultimos10MovimientosToolStripMenuItem"
        Me.Ultimos10MovimientosToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.Ultimos10MovimientosToolStripMenuItem.Text = "Movimientos de Hoy"
        '
        'MesActualToolStripMenuItem
        '
        Me.MesActualToolStripMenuItem.Name = "MesActualToolStripMenuItem"
        Me.MesActualToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.MesActualToolStripMenuItem.Text = "Mes Actual"
        '
        'MesAnteriorToolStripMenuItem
        '
        Me.MesAnteriorToolStripMenuItem.Name = "MesAnteriorToolStripMenuItem"
        Me.MesAnteriorToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.MesAnteriorToolStripMenuItem.Text = "Mes anterior"
        '
        'AñoActualToolStripMenuItem
        '
        Me.AñoActualToolStripMenuItem.Name = "AñoActualToolStripMenuItem"
        Me.AñoActualToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AñoActualToolStripMenuItem.Text = "Año actual"
        '
        'AñoAnteriorToolStripMenuItem
        '
        Me.AñoAnteriorToolStripMenuItem.Name = "AñoAnteriorToolStripMenuItem"
        Me.AñoAnteriorToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AñoAnteriorToolStripMenuItem.Text = "Año anterior"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 38)
        '
        'tlprt1
        '
        Me.tlprt1.Enabled = False
        Me.tlprt1.Image = My.Resources.Resources.printer_empty
        Me.tlprt1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprt1.Name = "tlprt1"
        Me.tlprt1.Size = New System.Drawing.Size(89, 35)
        Me.tlprt1.Text = "Imprimir"
        '
        'tlexport
        '
        Me.tlexport.Enabled = False
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(87, 35)
        Me.tlexport.Text = "Exportar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'lblquebusca
        '
        Me.lblquebusca.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblquebusca.ForeColor = System.Drawing.Color.Gray
        Me.lblquebusca.Name = "lblquebusca"
        Me.lblquebusca.Size = New System.Drawing.Size(122, 35)
        Me.lblquebusca.Text = "Movimientos de Hoy"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(237, 35)
        Me.ToolStripLabel1.Text = "Pulse Doble click sobre el registro para mas opciones"
        '
        'dbhistoric
        '
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.dbhistoric.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.Location = New System.Drawing.Point(3, 41)
        Me.dbhistoric.Name = "dbhistoric"
        Me.dbhistoric.ReadOnly = True
        Me.dbhistoric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoric.Size = New System.Drawing.Size(729, 318)
        Me.dbhistoric.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(768, 30)
        Me.Panel2.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 25)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Buscar Servicio"
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(162, 3)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(196, 25)
        Me.txtsearch.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(358, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(39, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtcode
        '
        Me.txtcode.BackColor = System.Drawing.Color.SteelBlue
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcode.Font = New System.Drawing.Font("Segoe UI Semilight", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(437, 2)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(261, 26)
        Me.txtcode.TabIndex = 3
        Me.txtcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'iServicios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 611)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "iServicios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Productos de Servicios"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

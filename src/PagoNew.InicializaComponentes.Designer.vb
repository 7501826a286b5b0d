Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoPrincipalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodoSecundarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorRIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorMembresíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tladjuntar = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlIGTF = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.IGTFSobreElMontoTotalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SobrePagoDeterminadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblIgtfMUestra = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotigtf = New System.Windows.Forms.ToolStripLabel()
        Me.piIgtf = New System.Windows.Forms.ToolStripButton()
        Me.Tbltop = New System.Windows.Forms.TableLayoutPanel()
        Me.tbltitle = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.lbltipodevenTa = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.BtnVuelto = New System.Windows.Forms.Button()
        Me.piVuelto = New System.Windows.Forms.PictureBox()
        Me.BtnAfavorCliente = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pipropinas = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnDescuento = New System.Windows.Forms.Button()
        Me.pidcto = New System.Windows.Forms.PictureBox()
        Me.Btndeletepay = New System.Windows.Forms.Button()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblPagadoE = New System.Windows.Forms.Label()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPagadoPrevE = New System.Windows.Forms.Label()
        Me.lblPagadoPrevEDIV = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblfinalE = New System.Windows.Forms.Label()
        Me.LblfinalEDIV = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPordonde = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblNcliente = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDirv = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtTelV = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbvende = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtotrosmsg = New System.Windows.Forms.TextBox()
        Me.chkguia = New System.Windows.Forms.CheckBox()
        Me.chkremota = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.LblDctoEDIV = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.LblRecargoEDIV = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblcaligtf = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblPropinaMain = New System.Windows.Forms.Label()
        Me.LblPropinaEDIV = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LblFinal = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblPagado = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblpayprev = New System.Windows.Forms.Label()
        Me.LblSaldoExplica = New System.Windows.Forms.Label()
        Me.lblSaldoDispo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblCambioEDIV = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lblmonedaNTE = New System.Windows.Forms.Label()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.LblDaysCredit = New System.Windows.Forms.Label()
        Me.lbllimite = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.lblconsigna = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.lblfechabloq = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lblafav1 = New System.Windows.Forms.Label()
        Me.lblafav2 = New System.Windows.Forms.Label()
        Me.lblafav3 = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblIdmembresia = New System.Windows.Forms.Label()
        Me.LblSealsOne = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.lblagente = New System.Windows.Forms.Label()
        Me.lblidvende = New System.Windows.Forms.Label()
        Me.lblvendId = New System.Windows.Forms.Label()
        Me.lbldespacho = New System.Windows.Forms.Label()
        Me.lblsiniva = New System.Windows.Forms.Label()
        Me.lbllimitarprecio = New System.Windows.Forms.Label()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.LblLineaSaldoaFavor = New System.Windows.Forms.Label()
        Me.LblHuespedName = New System.Windows.Forms.Label()
        Me.LblHUespedci = New System.Windows.Forms.Label()
        Me.lbltotalreal = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lbldetcuenta = New System.Windows.Forms.Label()
        Me.LblAplicableIgtf = New System.Windows.Forms.Label()
        Me.LblNombreTerceros = New System.Windows.Forms.Label()
        Me.LblRifTerceros = New System.Windows.Forms.Label()
        Me.LblPropinaA = New System.Windows.Forms.Label()
        Me.LblPropinaB = New System.Windows.Forms.Label()
        Me.LblPredefinirPagos = New System.Windows.Forms.Label()
        Me.Lblespecial = New System.Windows.Forms.Label()
        Me.lblinternacional = New System.Windows.Forms.Label()
        Me.lbltr = New System.Windows.Forms.Label()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pirecargo = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.PnlIGTF.SuspendLayout()
        Me.Tbltop.SuspendLayout()
        Me.tbltitle.SuspendLayout()
        Me.Plock.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.piVuelto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pipropinas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.FacturarPorToolStripMenuItem, Me.ToolStripSeparator2, Me.SeleccionarClienteToolStripMenuItem, Me.OpcionesDeBusquedaDeClienteToolStripMenuItem, Me.tladjuntar, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Text = "&Facturar"
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        '
        'FacturarPorToolStripMenuItem
        '
        Me.FacturarPorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetodoPrincipalToolStripMenuItem, Me.MetodoSecundarioToolStripMenuItem})
        Me.FacturarPorToolStripMenuItem.Text = "Facturar por"
        Me.FacturarPorToolStripMenuItem.Name = "FacturarPorToolStripMenuItem"
        '
        'MetodoPrincipalToolStripMenuItem
        '
        Me.MetodoPrincipalToolStripMenuItem.Checked = True
        Me.MetodoPrincipalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MetodoPrincipalToolStripMenuItem.Text = "Método Principal"
        Me.MetodoPrincipalToolStripMenuItem.Name = "MetodoPrincipalToolStripMenuItem"
        '
        'MetodoSecundarioToolStripMenuItem
        '
        Me.MetodoSecundarioToolStripMenuItem.Text = "Método Secundario"
        Me.MetodoSecundarioToolStripMenuItem.Name = "MetodoSecundarioToolStripMenuItem"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'SeleccionarClienteToolStripMenuItem
        '
        Me.SeleccionarClienteToolStripMenuItem.Text = "&Seleccionar Cliente"
        Me.SeleccionarClienteToolStripMenuItem.Name = "SeleccionarClienteToolStripMenuItem"
        '
        'OpcionesDeBusquedaDeClienteToolStripMenuItem
        '
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorRIFToolStripMenuItem, Me.PorMembresíaToolStripMenuItem})
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Text = "Opciones de búsqueda de Cliente"
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem.Name = "OpcionesDeBusquedaDeClienteToolStripMenuItem"
        '
        'PorRIFToolStripMenuItem
        '
        Me.PorRIFToolStripMenuItem.Text = "Por RIF"
        Me.PorRIFToolStripMenuItem.Name = "PorRIFToolStripMenuItem"
        '
        'PorMembresíaToolStripMenuItem
        '
        Me.PorMembresíaToolStripMenuItem.Text = "Por Membresía"
        Me.PorMembresíaToolStripMenuItem.Name = "PorMembresíaToolStripMenuItem"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Text = "&Regresar a Ventas"
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        '
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado Manualmente"
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        '
        'tladjuntar
        '
        Me.tladjuntar.Text = "Adjuntar archivo"
        Me.tladjuntar.Name = "tladjuntar"
        '
        'PnlIGTF
        '
        Me.PnlIGTF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.LblIgtfMUestra, Me.lbltotigtf})
        Me.PnlIGTF.Name = "PnlIGTF"
        Me.PnlIGTF.TabIndex = 1
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IGTFSobreElMontoTotalToolStripMenuItem, Me.SobrePagoDeterminadoToolStripMenuItem})
        Me.ToolStripButton6.Text = "IGTF"
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'IGTFSobreElMontoTotalToolStripMenuItem
        '
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Text = "IGTF sobre el monto total"
        Me.IGTFSobreElMontoTotalToolStripMenuItem.Name = "IGTFSobreElMontoTotalToolStripMenuItem"
        '
        'SobrePagoDeterminadoToolStripMenuItem
        '
        Me.SobrePagoDeterminadoToolStripMenuItem.Text = "Sobre pago determinado"
        Me.SobrePagoDeterminadoToolStripMenuItem.Name = "SobrePagoDeterminadoToolStripMenuItem"
        '
        'LblIgtfMUestra
        '
        Me.LblIgtfMUestra.Text = "Auto"
        Me.LblIgtfMUestra.Name = "LblIgtfMUestra"
        '
        'lbltotigtf
        '
        Me.lbltotigtf.Text = "0"
        Me.lbltotigtf.Name = "lbltotigtf"
        '
        'piIgtf
        '
        Me.piIgtf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.piIgtf.Name = "piIgtf"
        '
        'Tbltop
        '
        Me.Tbltop.Controls.Add(Me.tbltitle, 0, 0)
        Me.Tbltop.Controls.Add(Me.Button7, 1, 0)
        Me.Tbltop.Controls.Add(Me.Button4, 2, 0)
        Me.Tbltop.Controls.Add(Me.Button1, 3, 0)
        Me.Tbltop.Controls.Add(Me.Button6, 4, 0)
        Me.Tbltop.ColumnCount = 5
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.Tbltop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.Tbltop.RowCount = 1
        Me.Tbltop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbltop.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tbltop.Size = New System.Drawing.Size(1000, 64)
        Me.Tbltop.Name = "Tbltop"
        Me.Tbltop.TabIndex = 2
        '
        'tbltitle
        '
        Me.tbltitle.Controls.Add(Me.LblPedidoE, 0, 0)
        Me.tbltitle.Controls.Add(Me.lbltipodevenTa, 1, 0)
        Me.tbltitle.Controls.Add(Me.lblpgo, 0, 1)
        Me.tbltitle.ColumnCount = 2
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.tbltitle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tbltitle.RowCount = 2
        Me.tbltitle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.tbltitle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tbltitle.SetColumnSpan(Me.lblpgo, 2)
        Me.tbltitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbltitle.Name = "tbltitle"
        Me.tbltitle.TabIndex = 0
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPedidoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedidoE.ForeColor = System.Drawing.Color.White
        Me.LblPedidoE.Text = "Pedido #"
        Me.LblPedidoE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPedidoE.Name = "LblPedidoE"
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipodevenTa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipodevenTa.ForeColor = System.Drawing.Color.White
        Me.lbltipodevenTa.Text = "CONTADO"
        Me.lbltipodevenTa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        '
        'lblpgo
        '
        Me.lblpgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpgo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.Text = ""
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpgo.Name = "lblpgo"
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Text = "Agregar &Pago"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Text = "&Crédito"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Text = "&Facturar"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 3
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.BackColor = System.Drawing.Color.Gainsboro
        Me.Plock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Plock.Visible = False
        Me.Plock.Name = "Plock"
        Me.Plock.TabIndex = 3
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllinka.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.Text = "Procesando, espere por favor..."
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbllinka.Name = "lbllinka"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DbPagos, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.BtnAfavorCliente, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel6, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel4, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Btndeletepay, 5, 0)
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66!))
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.BtnVuelto)
        Me.Panel7.Controls.Add(Me.piVuelto)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 0
        '
        'BtnVuelto
        '
        Me.BtnVuelto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnVuelto.Text = "&Vuelto / Cambio"
        Me.BtnVuelto.UseVisualStyleBackColor = True
        Me.BtnVuelto.Name = "BtnVuelto"
        Me.BtnVuelto.TabIndex = 0
        '
        'piVuelto
        '
        Me.piVuelto.Dock = System.Windows.Forms.DockStyle.Right
        Me.piVuelto.Size = New System.Drawing.Size(24, 40)
        Me.piVuelto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piVuelto.TabStop = False
        Me.piVuelto.Name = "piVuelto"
        '
        'BtnAfavorCliente
        '
        Me.BtnAfavorCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAfavorCliente.Text = "Saldo a &Favor"
        Me.BtnAfavorCliente.UseVisualStyleBackColor = True
        Me.BtnAfavorCliente.Name = "BtnAfavorCliente"
        Me.BtnAfavorCliente.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.pipropinas)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Text = "P&ropina"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 0
        '
        'pipropinas
        '
        Me.pipropinas.Dock = System.Windows.Forms.DockStyle.Right
        Me.pipropinas.Size = New System.Drawing.Size(24, 40)
        Me.pipropinas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pipropinas.TabStop = False
        Me.pipropinas.Name = "pipropinas"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnDescuento)
        Me.Panel3.Controls.Add(Me.pidcto)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 3
        '
        'BtnDescuento
        '
        Me.BtnDescuento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnDescuento.Text = "Descuento"
        Me.BtnDescuento.UseVisualStyleBackColor = True
        Me.BtnDescuento.Name = "BtnDescuento"
        Me.BtnDescuento.TabIndex = 0
        '
        'pidcto
        '
        Me.pidcto.Dock = System.Windows.Forms.DockStyle.Right
        Me.pidcto.Size = New System.Drawing.Size(24, 40)
        Me.pidcto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pidcto.TabStop = False
        Me.pidcto.Name = "pidcto"
        '
        'Btndeletepay
        '
        Me.Btndeletepay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btndeletepay.Enabled = False
        Me.Btndeletepay.Text = "&Eliminar Pago"
        Me.Btndeletepay.UseVisualStyleBackColor = True
        Me.Btndeletepay.Name = "Btndeletepay"
        Me.Btndeletepay.TabIndex = 4
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.AllowUserToResizeRows = False
        Me.DbPagos.BackgroundColor = System.Drawing.Color.White
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.RowHeadersVisible = False
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.TabIndex = 1
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoE, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LblPagadoEDIV, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaE, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LblFaltaEDIV, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPagadoPrevE, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPagadoPrevEDIV, 2, 2)
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Text = "Pagado"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Name = "Label21"
        '
        'LblPagadoE
        '
        Me.LblPagadoE.BackColor = System.Drawing.Color.Gainsboro
        Me.LblPagadoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoE.Text = "0"
        Me.LblPagadoE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagadoE.Name = "LblPagadoE"
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.BackColor = System.Drawing.Color.Gainsboro
        Me.LblPagadoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoEDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoEDIV.Text = ""
        Me.LblPagadoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Text = "Falta"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'LblFaltaE
        '
        Me.LblFaltaE.BackColor = System.Drawing.Color.Gainsboro
        Me.LblFaltaE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaE.Text = "0"
        Me.LblFaltaE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFaltaE.Name = "LblFaltaE"
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.BackColor = System.Drawing.Color.Gainsboro
        Me.LblFaltaEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaEDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaEDIV.Text = ""
        Me.LblFaltaEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Text = "Pagado previo"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Name = "Label20"
        '
        'lblPagadoPrevE
        '
        Me.lblPagadoPrevE.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPagadoPrevE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPagadoPrevE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagadoPrevE.Text = "0"
        Me.lblPagadoPrevE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPagadoPrevE.Name = "lblPagadoPrevE"
        '
        'lblPagadoPrevEDIV
        '
        Me.lblPagadoPrevEDIV.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPagadoPrevEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPagadoPrevEDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPagadoPrevEDIV.Text = ""
        Me.lblPagadoPrevEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPagadoPrevEDIV.Name = "lblPagadoPrevEDIV"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 278.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalE, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblfinalEDIV, 1, 1)
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel5.SetRowSpan(Me.Label7, 2)
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Text = "Total a Pagar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        '
        'LblfinalE
        '
        Me.LblfinalE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblfinalE.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblfinalE.Text = "0"
        Me.LblfinalE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblfinalE.Name = "LblfinalE"
        '
        'LblfinalEDIV
        '
        Me.LblfinalEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblfinalEDIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblfinalEDIV.Text = ""
        Me.LblfinalEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblfinalEDIV.Name = "LblfinalEDIV"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Controls.Add(Me.LblPordonde, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtSearch, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button5, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.LblNcliente, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Button8, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtRif, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtDirv, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.TxtTelV, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.LblEmail, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.LblStatus, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Label33, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.cmbvende, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Label34, 0, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.txtotrosmsg, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.chkguia, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.chkremota, 1, 10)
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel6.RowCount = 11
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel6.SetColumnSpan(Me.TxtDirv, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.TxtTelV, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.LblEmail, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.LblStatus, 3)
        Me.TableLayoutPanel6.SetColumnSpan(Me.cmbvende, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.txtotrosmsg, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.chkguia, 2)
        Me.TableLayoutPanel6.SetColumnSpan(Me.chkremota, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.TabIndex = 1
        '
        'LblPordonde
        '
        Me.LblPordonde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPordonde.Text = "RIF"
        Me.LblPordonde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPordonde.Name = "LblPordonde"
        '
        'TxtSearch
        '
        Me.TxtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Margin = New System.Windows.Forms.Padding(1)
        Me.Button5.Text = "Buscar"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = "Cliente"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        '
        'LblNcliente
        '
        Me.LblNcliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNcliente.Name = "LblNcliente"
        Me.LblNcliente.TabIndex = 2
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Margin = New System.Windows.Forms.Padding(1)
        Me.Button8.Text = "Teclado"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Text = "Identificación"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        '
        'TxtRif
        '
        Me.TxtRif.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        '
        'TxtDirv
        '
        Me.TxtDirv.BackColor = System.Drawing.Color.White
        Me.TxtDirv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDirv.Text = ""
        Me.TxtDirv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtDirv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDirv.Name = "TxtDirv"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Text = "Teléfono"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        '
        'TxtTelV
        '
        Me.TxtTelV.BackColor = System.Drawing.Color.White
        Me.TxtTelV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTelV.Text = ""
        Me.TxtTelV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtTelV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTelV.Name = "TxtTelV"
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Text = "Correo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Name = "Label6"
        '
        'LblEmail
        '
        Me.LblEmail.BackColor = System.Drawing.Color.White
        Me.LblEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblEmail.Text = ""
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEmail.Name = "LblEmail"
        '
        'LblStatus
        '
        Me.LblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.Text = "Ningún Cliente"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblStatus.Name = "LblStatus"
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Text = "Mesonero"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Name = "Label33"
        '
        'cmbvende
        '
        Me.cmbvende.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbvende.FormattingEnabled = True
        Me.cmbvende.Name = "cmbvende"
        Me.cmbvende.TabIndex = 5
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Text = "Otros datos"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Name = "Label34"
        '
        'txtotrosmsg
        '
        Me.txtotrosmsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtotrosmsg.Name = "txtotrosmsg"
        Me.txtotrosmsg.TabIndex = 6
        '
        'chkguia
        '
        Me.chkguia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkguia.Text = "Emitir guía de despacho"
        Me.chkguia.UseVisualStyleBackColor = True
        Me.chkguia.Visible = False
        Me.chkguia.Name = "chkguia"
        Me.chkguia.TabIndex = 7
        '
        'chkremota
        '
        Me.chkremota.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkremota.Text = "Despacho remoto"
        Me.chkremota.UseVisualStyleBackColor = True
        Me.chkremota.Visible = False
        Me.chkremota.Name = "chkremota"
        Me.chkremota.TabIndex = 8
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblsub, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldesc1, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.LblDctoEDIV, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.lblrper, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label12, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.lblrecar, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.LblRecargoEDIV, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label13, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.lbliva, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label15, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.lblcaligtf, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Label16, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPropinaMain, 1, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPropinaEDIV, 2, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Label29, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.LblFinal, 1, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Label30, 0, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.LblPagado, 1, 8)
        Me.TableLayoutPanel7.Controls.Add(Me.Label39, 0, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.lblpayprev, 1, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.LblSaldoExplica, 0, 10)
        Me.TableLayoutPanel7.Controls.Add(Me.lblSaldoDispo, 1, 10)
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel7.RowCount = 12
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Text = "Sub-Total"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Name = "Label8"
        '
        'lblsub
        '
        Me.lblsub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsub.Text = "0"
        Me.lblsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsub.Name = "lblsub"
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Text = "Descuento"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Name = "Label10"
        '
        'lbldesc1
        '
        Me.lbldesc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldesc1.Name = "lbldesc1"
        '
        'LblDctoEDIV
        '
        Me.LblDctoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDctoEDIV.Text = ""
        Me.LblDctoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDctoEDIV.Name = "LblDctoEDIV"
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Text = "% Servicio"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Name = "Label11"
        '
        'lblrper
        '
        Me.lblrper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrper.Text = "0"
        Me.lblrper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrper.Name = "lblrper"
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Text = "Servicio"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Name = "Label12"
        '
        'lblrecar
        '
        Me.lblrecar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecar.Text = "0"
        Me.lblrecar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrecar.Name = "lblrecar"
        '
        'LblRecargoEDIV
        '
        Me.LblRecargoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblRecargoEDIV.Text = ""
        Me.LblRecargoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblRecargoEDIV.Name = "LblRecargoEDIV"
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Text = "Impuestos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Name = "Label13"
        '
        'lbliva
        '
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva.Name = "lbliva"
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Text = "Base IGTF"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        '
        'lblcaligtf
        '
        Me.lblcaligtf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcaligtf.Text = "0"
        Me.lblcaligtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcaligtf.Name = "lblcaligtf"
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Text = "Propina"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Name = "Label16"
        '
        'LblPropinaMain
        '
        Me.LblPropinaMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPropinaMain.Text = "0"
        Me.LblPropinaMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPropinaMain.Name = "LblPropinaMain"
        '
        'LblPropinaEDIV
        '
        Me.LblPropinaEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPropinaEDIV.Text = ""
        Me.LblPropinaEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPropinaEDIV.Name = "LblPropinaEDIV"
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Text = "Total"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Name = "Label29"
        '
        'LblFinal
        '
        Me.LblFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFinal.Text = "0"
        Me.LblFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFinal.Name = "LblFinal"
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Text = "Pagado"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Name = "Label30"
        '
        'LblPagado
        '
        Me.LblPagado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagado.Text = "0"
        Me.LblPagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagado.Name = "LblPagado"
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Text = "Pagado previo"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label39.Name = "Label39"
        '
        'lblpayprev
        '
        Me.lblpayprev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpayprev.Text = "0"
        Me.lblpayprev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpayprev.Name = "lblpayprev"
        '
        'LblSaldoExplica
        '
        Me.LblSaldoExplica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSaldoExplica.Text = "Saldo a favor disponible"
        Me.LblSaldoExplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSaldoExplica.Name = "LblSaldoExplica"
        '
        'lblSaldoDispo
        '
        Me.lblSaldoDispo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSaldoDispo.Text = "0"
        Me.lblSaldoDispo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSaldoDispo.Name = "lblSaldoDispo"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblidcl)
        Me.Panel2.Controls.Add(Me.lblllamada)
        Me.Panel2.Controls.Add(Me.LblFalta)
        Me.Panel2.Controls.Add(Me.LblCambioEDIV)
        Me.Panel2.Controls.Add(Me.lblprd)
        Me.Panel2.Controls.Add(Me.lblmonedaNTE)
        Me.Panel2.Controls.Add(Me.lblfechae)
        Me.Panel2.Controls.Add(Me.lblfechavence)
        Me.Panel2.Controls.Add(Me.LblDaysCredit)
        Me.Panel2.Controls.Add(Me.lbllimite)
        Me.Panel2.Controls.Add(Me.lbldeuda1)
        Me.Panel2.Controls.Add(Me.lblconsigna)
        Me.Panel2.Controls.Add(Me.lblultimafecha)
        Me.Panel2.Controls.Add(Me.lblfechabloq)
        Me.Panel2.Controls.Add(Me.lblafavorA)
        Me.Panel2.Controls.Add(Me.lblafavorB)
        Me.Panel2.Controls.Add(Me.lblafavorC)
        Me.Panel2.Controls.Add(Me.lblafav1)
        Me.Panel2.Controls.Add(Me.lblafav2)
        Me.Panel2.Controls.Add(Me.lblafav3)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.LblIdmembresia)
        Me.Panel2.Controls.Add(Me.LblSealsOne)
        Me.Panel2.Controls.Add(Me.lblextradatos)
        Me.Panel2.Controls.Add(Me.lblagente)
        Me.Panel2.Controls.Add(Me.lblidvende)
        Me.Panel2.Controls.Add(Me.lblvendId)
        Me.Panel2.Controls.Add(Me.lbldespacho)
        Me.Panel2.Controls.Add(Me.lblsiniva)
        Me.Panel2.Controls.Add(Me.lbllimitarprecio)
        Me.Panel2.Controls.Add(Me.lbladjuntar)
        Me.Panel2.Controls.Add(Me.LblLineaSaldoaFavor)
        Me.Panel2.Controls.Add(Me.LblHuespedName)
        Me.Panel2.Controls.Add(Me.LblHUespedci)
        Me.Panel2.Controls.Add(Me.lbltotalreal)
        Me.Panel2.Controls.Add(Me.lbltotalarticulos)
        Me.Panel2.Controls.Add(Me.lbldetcuenta)
        Me.Panel2.Controls.Add(Me.LblAplicableIgtf)
        Me.Panel2.Controls.Add(Me.LblNombreTerceros)
        Me.Panel2.Controls.Add(Me.LblRifTerceros)
        Me.Panel2.Controls.Add(Me.LblPropinaA)
        Me.Panel2.Controls.Add(Me.LblPropinaB)
        Me.Panel2.Controls.Add(Me.LblPredefinirPagos)
        Me.Panel2.Controls.Add(Me.Lblespecial)
        Me.Panel2.Controls.Add(Me.lblinternacional)
        Me.Panel2.Controls.Add(Me.lbltr)
        Me.Panel2.Controls.Add(Me.lblmensaje)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Size = New System.Drawing.Size(10, 10)
        Me.Panel2.Visible = False
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 5
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = True
        Me.lblidcl.Text = "0"
        Me.lblidcl.Name = "lblidcl"
        '
        'lblllamada
        '
        Me.lblllamada.AutoSize = True
        Me.lblllamada.Text = "0"
        Me.lblllamada.Name = "lblllamada"
        '
        'LblFalta
        '
        Me.LblFalta.AutoSize = True
        Me.LblFalta.Text = "0"
        Me.LblFalta.Name = "LblFalta"
        '
        'LblCambioEDIV
        '
        Me.LblCambioEDIV.AutoSize = True
        Me.LblCambioEDIV.Text = ""
        Me.LblCambioEDIV.Name = "LblCambioEDIV"
        '
        'lblprd
        '
        Me.lblprd.AutoSize = True
        Me.lblprd.Text = "0"
        Me.lblprd.Name = "lblprd"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.AutoSize = True
        Me.lblmonedaNTE.Text = ""
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lblfechae
        '
        Me.lblfechae.AutoSize = True
        Me.lblfechae.Text = ""
        Me.lblfechae.Name = "lblfechae"
        '
        'lblfechavence
        '
        Me.lblfechavence.AutoSize = True
        Me.lblfechavence.Text = ""
        Me.lblfechavence.Name = "lblfechavence"
        '
        'LblDaysCredit
        '
        Me.LblDaysCredit.AutoSize = True
        Me.LblDaysCredit.Text = "0"
        Me.LblDaysCredit.Name = "LblDaysCredit"
        '
        'lbllimite
        '
        Me.lbllimite.AutoSize = True
        Me.lbllimite.Text = "0"
        Me.lbllimite.Name = "lbllimite"
        '
        'lbldeuda1
        '
        Me.lbldeuda1.AutoSize = True
        Me.lbldeuda1.Text = "0"
        Me.lbldeuda1.Name = "lbldeuda1"
        '
        'lblconsigna
        '
        Me.lblconsigna.AutoSize = True
        Me.lblconsigna.Text = "0"
        Me.lblconsigna.Name = "lblconsigna"
        '
        'lblultimafecha
        '
        Me.lblultimafecha.AutoSize = True
        Me.lblultimafecha.Text = ""
        Me.lblultimafecha.Name = "lblultimafecha"
        '
        'lblfechabloq
        '
        Me.lblfechabloq.AutoSize = True
        Me.lblfechabloq.Text = ""
        Me.lblfechabloq.Name = "lblfechabloq"
        '
        'lblafavorA
        '
        Me.lblafavorA.AutoSize = True
        Me.lblafavorA.Text = "0"
        Me.lblafavorA.Name = "lblafavorA"
        '
        'lblafavorB
        '
        Me.lblafavorB.AutoSize = True
        Me.lblafavorB.Text = "0"
        Me.lblafavorB.Name = "lblafavorB"
        '
        'lblafavorC
        '
        Me.lblafavorC.AutoSize = True
        Me.lblafavorC.Text = "0"
        Me.lblafavorC.Name = "lblafavorC"
        '
        'lblafav1
        '
        Me.lblafav1.AutoSize = True
        Me.lblafav1.Text = "0"
        Me.lblafav1.Name = "lblafav1"
        '
        'lblafav2
        '
        Me.lblafav2.AutoSize = True
        Me.lblafav2.Text = "0"
        Me.lblafav2.Name = "lblafav2"
        '
        'lblafav3
        '
        Me.lblafav3.AutoSize = True
        Me.lblafav3.Text = "0"
        Me.lblafav3.Name = "lblafav3"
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
        'LblContribuyente
        '
        Me.LblContribuyente.AutoSize = True
        Me.LblContribuyente.Text = "0"
        Me.LblContribuyente.Name = "LblContribuyente"
        '
        'LblIdmembresia
        '
        Me.LblIdmembresia.AutoSize = True
        Me.LblIdmembresia.Text = "0"
        Me.LblIdmembresia.Name = "LblIdmembresia"
        '
        'LblSealsOne
        '
        Me.LblSealsOne.AutoSize = True
        Me.LblSealsOne.Text = ""
        Me.LblSealsOne.Name = "LblSealsOne"
        '
        'lblextradatos
        '
        Me.lblextradatos.AutoSize = True
        Me.lblextradatos.Text = ""
        Me.lblextradatos.Name = "lblextradatos"
        '
        'lblagente
        '
        Me.lblagente.AutoSize = True
        Me.lblagente.Text = "0"
        Me.lblagente.Name = "lblagente"
        '
        'lblidvende
        '
        Me.lblidvende.AutoSize = True
        Me.lblidvende.Text = "0"
        Me.lblidvende.Name = "lblidvende"
        '
        'lblvendId
        '
        Me.lblvendId.AutoSize = True
        Me.lblvendId.Text = "0"
        Me.lblvendId.Name = "lblvendId"
        '
        'lbldespacho
        '
        Me.lbldespacho.AutoSize = True
        Me.lbldespacho.Text = ""
        Me.lbldespacho.Name = "lbldespacho"
        '
        'lblsiniva
        '
        Me.lblsiniva.AutoSize = True
        Me.lblsiniva.Text = "0"
        Me.lblsiniva.Name = "lblsiniva"
        '
        'lbllimitarprecio
        '
        Me.lbllimitarprecio.AutoSize = True
        Me.lbllimitarprecio.Text = "0"
        Me.lbllimitarprecio.Name = "lbllimitarprecio"
        '
        'lbladjuntar
        '
        Me.lbladjuntar.AutoSize = True
        Me.lbladjuntar.Text = ""
        Me.lbladjuntar.Name = "lbladjuntar"
        '
        'LblLineaSaldoaFavor
        '
        Me.LblLineaSaldoaFavor.AutoSize = True
        Me.LblLineaSaldoaFavor.Text = ""
        Me.LblLineaSaldoaFavor.Name = "LblLineaSaldoaFavor"
        '
        'LblHuespedName
        '
        Me.LblHuespedName.AutoSize = True
        Me.LblHuespedName.Text = ""
        Me.LblHuespedName.Name = "LblHuespedName"
        '
        'LblHUespedci
        '
        Me.LblHUespedci.AutoSize = True
        Me.LblHUespedci.Text = ""
        Me.LblHUespedci.Name = "LblHUespedci"
        '
        'lbltotalreal
        '
        Me.lbltotalreal.AutoSize = True
        Me.lbltotalreal.Text = "0"
        Me.lbltotalreal.Name = "lbltotalreal"
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.AutoSize = True
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        '
        'lbldetcuenta
        '
        Me.lbldetcuenta.AutoSize = True
        Me.lbldetcuenta.Text = ""
        Me.lbldetcuenta.Name = "lbldetcuenta"
        '
        'LblAplicableIgtf
        '
        Me.LblAplicableIgtf.AutoSize = True
        Me.LblAplicableIgtf.Text = "0"
        Me.LblAplicableIgtf.Name = "LblAplicableIgtf"
        '
        'LblNombreTerceros
        '
        Me.LblNombreTerceros.AutoSize = True
        Me.LblNombreTerceros.Text = ""
        Me.LblNombreTerceros.Name = "LblNombreTerceros"
        '
        'LblRifTerceros
        '
        Me.LblRifTerceros.AutoSize = True
        Me.LblRifTerceros.Text = ""
        Me.LblRifTerceros.Name = "LblRifTerceros"
        '
        'LblPropinaA
        '
        Me.LblPropinaA.AutoSize = True
        Me.LblPropinaA.Text = "0"
        Me.LblPropinaA.Name = "LblPropinaA"
        '
        'LblPropinaB
        '
        Me.LblPropinaB.AutoSize = True
        Me.LblPropinaB.Text = "0"
        Me.LblPropinaB.Name = "LblPropinaB"
        '
        'LblPredefinirPagos
        '
        Me.LblPredefinirPagos.AutoSize = True
        Me.LblPredefinirPagos.Text = "0"
        Me.LblPredefinirPagos.Name = "LblPredefinirPagos"
        '
        'Lblespecial
        '
        Me.Lblespecial.AutoSize = True
        Me.Lblespecial.Text = "0"
        Me.Lblespecial.Name = "Lblespecial"
        '
        'lblinternacional
        '
        Me.lblinternacional.AutoSize = True
        Me.lblinternacional.Text = "0"
        Me.lblinternacional.Name = "lblinternacional"
        '
        'lbltr
        '
        Me.lbltr.AutoSize = True
        Me.lbltr.Text = ""
        Me.lbltr.Name = "lbltr"
        '
        'lblmensaje
        '
        Me.lblmensaje.AutoSize = True
        Me.lblmensaje.Text = ""
        Me.lblmensaje.Name = "lblmensaje"
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.pirecargo)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.TabIndex = 5
        Me.Panel4.Name = "Panel4"
        '
        'pirecargo
        '
        Me.pirecargo.Dock = System.Windows.Forms.DockStyle.Right
        Me.pirecargo.Size = New System.Drawing.Size(24, 40)
        Me.pirecargo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pirecargo.TabStop = False
        Me.pirecargo.Name = "pirecargo"
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Text = "Recargo"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.TabIndex = 0
        Me.Button3.Name = "Button3"
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Text = "&Regresar"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.TabIndex = 4
        Me.Button6.Name = "Button6"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'tpl1
        '
        '
        'PagoNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Tbltop)
        Me.Controls.Add(Me.PnlIGTF)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pagos"
        Me.Name = "PagoNew"
        CType(Me.piVuelto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pipropinas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Plock.ResumeLayout(False)
        Me.Plock.PerformLayout()
        Me.tbltitle.ResumeLayout(False)
        Me.tbltitle.PerformLayout()
        Me.Tbltop.ResumeLayout(False)
        Me.Tbltop.PerformLayout()
        Me.PnlIGTF.ResumeLayout(False)
        Me.PnlIGTF.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

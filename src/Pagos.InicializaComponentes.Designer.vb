Partial Public Class Pagos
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
        Me.mnuntesi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesDeBusquedaDeClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorRIFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorMembresíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tladjuntar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tabformasp = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.pnlcash = New System.Windows.Forms.Panel()
        Me.lblcash = New System.Windows.Forms.Label()
        Me.btncash = New System.Windows.Forms.Button()
        Me.pnltdebit = New System.Windows.Forms.Panel()
        Me.lbltdebit = New System.Windows.Forms.Label()
        Me.btndebit = New System.Windows.Forms.Button()
        Me.pnltcredit = New System.Windows.Forms.Panel()
        Me.lbltcredit = New System.Windows.Forms.Label()
        Me.btnvisa = New System.Windows.Forms.Button()
        Me.pnlpmovil = New System.Windows.Forms.Panel()
        Me.lblpmovil = New System.Windows.Forms.Label()
        Me.btnpmovil = New System.Windows.Forms.Button()
        Me.pnltrans = New System.Windows.Forms.Panel()
        Me.lblotros = New System.Windows.Forms.Label()
        Me.btnothers = New System.Windows.Forms.Button()
        Me.pnlotrmon = New System.Windows.Forms.Panel()
        Me.lblespecial = New System.Windows.Forms.Label()
        Me.btnespecial = New System.Windows.Forms.Button()
        Me.pnlinternacional = New System.Windows.Forms.Panel()
        Me.lblinternacional = New System.Windows.Forms.Label()
        Me.btninternacional = New System.Windows.Forms.Button()
        Me.pnlcheques = New System.Windows.Forms.Panel()
        Me.lblcheque = New System.Windows.Forms.Label()
        Me.btncheque = New System.Windows.Forms.Button()
        Me.pnlsaldoafav = New System.Windows.Forms.Panel()
        Me.lblutilizado = New System.Windows.Forms.Label()
        Me.lbltotalafavor = New System.Windows.Forms.Label()
        Me.btnsaldo = New System.Windows.Forms.Button()
        Me.pnlretenciones = New System.Windows.Forms.Panel()
        Me.lblreteniva = New System.Windows.Forms.Label()
        Me.btnrettax = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rbexacto = New System.Windows.Forms.RadioButton()
        Me.rbmultiple = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtlimite = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblfechabloq = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblPordonde = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtrifcaja = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtnombrecaja = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtdircaja = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txttelcaja = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbjuridica = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.btnmoredata = New System.Windows.Forms.Button()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbvende = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.pidcto = New System.Windows.Forms.PictureBox()
        Me.btnservicio = New System.Windows.Forms.Button()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.pirecargo = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblpiva = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbliva4 = New System.Windows.Forms.Label()
        Me.lblotriva = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblPropinaMain = New System.Windows.Forms.Label()
        Me.pbpicpropina = New System.Windows.Forms.PictureBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblavanceef = New System.Windows.Forms.Label()
        Me.PnlIGTF = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblcaligtf = New System.Windows.Forms.Label()
        Me.lbltotigtf = New System.Windows.Forms.Label()
        Me.piigtf = New System.Windows.Forms.PictureBox()
        Me.chkcalcularigt = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.lbldetcambio = New System.Windows.Forms.Label()
        Me.lblcambio = New System.Windows.Forms.Label()
        Me.pict1 = New System.Windows.Forms.PictureBox()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.lbltipodevenTa = New System.Windows.Forms.Label()
        Me.LblUltimoPago = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btndescuento = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblidcl = New System.Windows.Forms.TextBox()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.lblpayprev = New System.Windows.Forms.Label()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.lblmonedaNTE = New System.Windows.Forms.Label()
        Me.lblncodePed = New System.Windows.Forms.Label()
        Me.lbltotalreal = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lbldetcuenta = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lblexento = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.lblafav1 = New System.Windows.Forms.Label()
        Me.lblafav2 = New System.Windows.Forms.Label()
        Me.lblafav3 = New System.Windows.Forms.Label()
        Me.lbltdebit0 = New System.Windows.Forms.Label()
        Me.lbltdebit1 = New System.Windows.Forms.Label()
        Me.lbltdebit2 = New System.Windows.Forms.Label()
        Me.lbltcredit0 = New System.Windows.Forms.Label()
        Me.lbltcredit1 = New System.Windows.Forms.Label()
        Me.lbltcredit2 = New System.Windows.Forms.Label()
        Me.lblpm0 = New System.Windows.Forms.Label()
        Me.lblpm1 = New System.Windows.Forms.Label()
        Me.lblpm2 = New System.Windows.Forms.Label()
        Me.lblotro1 = New System.Windows.Forms.Label()
        Me.lblotro2 = New System.Windows.Forms.Label()
        Me.lblespecial1 = New System.Windows.Forms.Label()
        Me.lblespecial2 = New System.Windows.Forms.Label()
        Me.lbldet_tdebit = New System.Windows.Forms.Label()
        Me.lbldet_tcredit = New System.Windows.Forms.Label()
        Me.lbldet_especial = New System.Windows.Forms.Label()
        Me.lbldet_otrnacional = New System.Windows.Forms.Label()
        Me.lbldet_internacional = New System.Windows.Forms.Label()
        Me.lbldet_cheques = New System.Windows.Forms.Label()
        Me.lbldet_pmovil = New System.Windows.Forms.Label()
        Me.LblHuespedName = New System.Windows.Forms.Label()
        Me.LblHUespedci = New System.Windows.Forms.Label()
        Me.LblIdMembresia = New System.Windows.Forms.Label()
        Me.LblAplicableIgtf = New System.Windows.Forms.Label()
        Me.LblPedidoNro = New System.Windows.Forms.Label()
        Me.LblPropinaA = New System.Windows.Forms.Label()
        Me.LblPropinaB = New System.Windows.Forms.Label()
        Me.FacturadoManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumedio11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.r2 = New System.Windows.Forms.RadioButton()
        Me.r3 = New System.Windows.Forms.RadioButton()
        Me.r4 = New System.Windows.Forms.RadioButton()
        Me.r5 = New System.Windows.Forms.RadioButton()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pnlretcash = New System.Windows.Forms.Panel()
        Me.btnretiroefectivo = New System.Windows.Forms.Button()
        Me.pnlerrorpagos = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnpropina = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Plock.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tabformasp.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnlcash.SuspendLayout()
        Me.pnltdebit.SuspendLayout()
        Me.pnltcredit.SuspendLayout()
        Me.pnlpmovil.SuspendLayout()
        Me.pnltrans.SuspendLayout()
        Me.pnlotrmon.SuspendLayout()
        Me.pnlinternacional.SuspendLayout()
        Me.pnlcheques.SuspendLayout()
        Me.pnlsaldoafav.SuspendLayout()
        Me.pnlretenciones.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnlIGTF.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pirecargo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpicpropina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piigtf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.AccesosRapidosAMediosDePagosToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 0
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.mnuntesi, Me.AlternarPagoExactoPagoMultipleToolStripMenuItem, Me.ToolStripSeparator2, Me.SeleccionarClienteToolStripMenuItem, Me.OpcionesDeBusquedaDeClienteToolStripMenuItem, Me.tladjuntar, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Text = "&Facturar"
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        '
        'mnuntesi
        '
        Me.mnuntesi.Text = "Nota de Entrega"
        Me.mnuntesi.Visible = False
        Me.mnuntesi.Name = "mnuntesi"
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
        'tladjuntar
        '
        Me.tladjuntar.Enabled = False
        Me.tladjuntar.Text = "Adjuntar archivo"
        Me.tladjuntar.Name = "tladjuntar"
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
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Size = New System.Drawing.Size(1000, 30)
        Me.Label24.Text = "Pagos"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label24.Name = "Label24"
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.BackColor = System.Drawing.Color.Gainsboro
        Me.Plock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Plock.Visible = False
        Me.Plock.Name = "Plock"
        Me.Plock.TabIndex = 1
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllinka.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.Text = "Procesando, espere por favor..."
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbllinka.Name = "lbllinka"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.tabformasp, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'tabformasp
        '
        Me.tabformasp.Controls.Add(Me.TabPage3)
        Me.tabformasp.Controls.Add(Me.TabPage4)
        Me.tabformasp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabformasp.Name = "tabformasp"
        Me.tabformasp.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.FlowLayoutPanel1)
        Me.TabPage3.Controls.Add(Me.Panel7)
        Me.TabPage3.Text = "Formas de Pago"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlcash)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnltdebit)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnltcredit)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlpmovil)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnltrans)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlotrmon)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlinternacional)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlcheques)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlsaldoafav)
        Me.FlowLayoutPanel1.Controls.Add(Me.pnlretenciones)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'pnlcash
        '
        Me.pnlcash.Controls.Add(Me.lblcash)
        Me.pnlcash.Controls.Add(Me.btncash)
        Me.pnlcash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcash.Size = New System.Drawing.Size(170, 84)
        Me.pnlcash.Name = "pnlcash"
        Me.pnlcash.TabIndex = 0
        '
        'lblcash
        '
        Me.lblcash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcash.Text = "0"
        Me.lblcash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcash.Name = "lblcash"
        '
        'btncash
        '
        Me.btncash.Dock = System.Windows.Forms.DockStyle.Top
        Me.btncash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncash.Size = New System.Drawing.Size(168, 40)
        Me.btncash.Text = "Efectivo"
        Me.btncash.UseVisualStyleBackColor = True
        Me.btncash.Name = "btncash"
        Me.btncash.TabIndex = 0
        '
        'pnltdebit
        '
        Me.pnltdebit.Controls.Add(Me.lbltdebit)
        Me.pnltdebit.Controls.Add(Me.btndebit)
        Me.pnltdebit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnltdebit.Size = New System.Drawing.Size(170, 84)
        Me.pnltdebit.Name = "pnltdebit"
        Me.pnltdebit.TabIndex = 1
        '
        'lbltdebit
        '
        Me.lbltdebit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltdebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltdebit.Text = "0"
        Me.lbltdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltdebit.Name = "lbltdebit"
        '
        'btndebit
        '
        Me.btndebit.Dock = System.Windows.Forms.DockStyle.Top
        Me.btndebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndebit.Size = New System.Drawing.Size(168, 40)
        Me.btndebit.Text = "Tarjeta de Débito"
        Me.btndebit.UseVisualStyleBackColor = True
        Me.btndebit.Name = "btndebit"
        Me.btndebit.TabIndex = 0
        '
        'pnltcredit
        '
        Me.pnltcredit.Controls.Add(Me.lbltcredit)
        Me.pnltcredit.Controls.Add(Me.btnvisa)
        Me.pnltcredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnltcredit.Size = New System.Drawing.Size(170, 84)
        Me.pnltcredit.Name = "pnltcredit"
        Me.pnltcredit.TabIndex = 2
        '
        'lbltcredit
        '
        Me.lbltcredit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltcredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltcredit.Text = "0"
        Me.lbltcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcredit.Name = "lbltcredit"
        '
        'btnvisa
        '
        Me.btnvisa.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnvisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvisa.Size = New System.Drawing.Size(168, 40)
        Me.btnvisa.Text = "Tarjeta de Crédito"
        Me.btnvisa.UseVisualStyleBackColor = True
        Me.btnvisa.Name = "btnvisa"
        Me.btnvisa.TabIndex = 0
        '
        'pnlpmovil
        '
        Me.pnlpmovil.Controls.Add(Me.lblpmovil)
        Me.pnlpmovil.Controls.Add(Me.btnpmovil)
        Me.pnlpmovil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlpmovil.Size = New System.Drawing.Size(170, 84)
        Me.pnlpmovil.Name = "pnlpmovil"
        Me.pnlpmovil.TabIndex = 3
        '
        'lblpmovil
        '
        Me.lblpmovil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpmovil.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpmovil.Text = "0"
        Me.lblpmovil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpmovil.Name = "lblpmovil"
        '
        'btnpmovil
        '
        Me.btnpmovil.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnpmovil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpmovil.Size = New System.Drawing.Size(168, 40)
        Me.btnpmovil.Text = "Pago Móvil"
        Me.btnpmovil.UseVisualStyleBackColor = True
        Me.btnpmovil.Name = "btnpmovil"
        Me.btnpmovil.TabIndex = 0
        '
        'pnltrans
        '
        Me.pnltrans.Controls.Add(Me.lblotros)
        Me.pnltrans.Controls.Add(Me.btnothers)
        Me.pnltrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnltrans.Size = New System.Drawing.Size(170, 84)
        Me.pnltrans.Name = "pnltrans"
        Me.pnltrans.TabIndex = 4
        '
        'lblotros
        '
        Me.lblotros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblotros.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotros.Text = "0"
        Me.lblotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotros.Name = "lblotros"
        '
        'btnothers
        '
        Me.btnothers.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnothers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnothers.Size = New System.Drawing.Size(168, 40)
        Me.btnothers.Text = "Transferencia / Otros"
        Me.btnothers.UseVisualStyleBackColor = True
        Me.btnothers.Name = "btnothers"
        Me.btnothers.TabIndex = 0
        '
        'pnlotrmon
        '
        Me.pnlotrmon.Controls.Add(Me.lblespecial)
        Me.pnlotrmon.Controls.Add(Me.btnespecial)
        Me.pnlotrmon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlotrmon.Size = New System.Drawing.Size(170, 84)
        Me.pnlotrmon.Name = "pnlotrmon"
        Me.pnlotrmon.TabIndex = 5
        '
        'lblespecial
        '
        Me.lblespecial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblespecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblespecial.Text = "0"
        Me.lblespecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblespecial.Name = "lblespecial"
        '
        'btnespecial
        '
        Me.btnespecial.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnespecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnespecial.Size = New System.Drawing.Size(168, 40)
        Me.btnespecial.Text = "Divisas"
        Me.btnespecial.UseVisualStyleBackColor = True
        Me.btnespecial.Name = "btnespecial"
        Me.btnespecial.TabIndex = 0
        '
        'pnlinternacional
        '
        Me.pnlinternacional.Controls.Add(Me.lblinternacional)
        Me.pnlinternacional.Controls.Add(Me.btninternacional)
        Me.pnlinternacional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlinternacional.Size = New System.Drawing.Size(170, 84)
        Me.pnlinternacional.Name = "pnlinternacional"
        Me.pnlinternacional.TabIndex = 6
        '
        'lblinternacional
        '
        Me.lblinternacional.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblinternacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinternacional.Text = "0"
        Me.lblinternacional.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinternacional.Name = "lblinternacional"
        '
        'btninternacional
        '
        Me.btninternacional.Dock = System.Windows.Forms.DockStyle.Top
        Me.btninternacional.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btninternacional.Size = New System.Drawing.Size(168, 40)
        Me.btninternacional.Text = "Internacional"
        Me.btninternacional.UseVisualStyleBackColor = True
        Me.btninternacional.Name = "btninternacional"
        Me.btninternacional.TabIndex = 0
        '
        'pnlcheques
        '
        Me.pnlcheques.Controls.Add(Me.lblcheque)
        Me.pnlcheques.Controls.Add(Me.btncheque)
        Me.pnlcheques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcheques.Size = New System.Drawing.Size(170, 84)
        Me.pnlcheques.Name = "pnlcheques"
        Me.pnlcheques.TabIndex = 7
        '
        'lblcheque
        '
        Me.lblcheque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheque.Text = "0"
        Me.lblcheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcheque.Name = "lblcheque"
        '
        'btncheque
        '
        Me.btncheque.Dock = System.Windows.Forms.DockStyle.Top
        Me.btncheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncheque.Size = New System.Drawing.Size(168, 40)
        Me.btncheque.Text = "Cheque"
        Me.btncheque.UseVisualStyleBackColor = True
        Me.btncheque.Name = "btncheque"
        Me.btncheque.TabIndex = 0
        '
        'pnlsaldoafav
        '
        Me.pnlsaldoafav.Controls.Add(Me.lblutilizado)
        Me.pnlsaldoafav.Controls.Add(Me.lbltotalafavor)
        Me.pnlsaldoafav.Controls.Add(Me.btnsaldo)
        Me.pnlsaldoafav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlsaldoafav.Size = New System.Drawing.Size(170, 84)
        Me.pnlsaldoafav.Name = "pnlsaldoafav"
        Me.pnlsaldoafav.TabIndex = 8
        '
        'lblutilizado
        '
        Me.lblutilizado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblutilizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblutilizado.Text = "0"
        Me.lblutilizado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblutilizado.Name = "lblutilizado"
        '
        'lbltotalafavor
        '
        Me.lbltotalafavor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltotalafavor.Size = New System.Drawing.Size(168, 16)
        Me.lbltotalafavor.Text = "0"
        Me.lbltotalafavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalafavor.Name = "lbltotalafavor"
        '
        'btnsaldo
        '
        Me.btnsaldo.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnsaldo.Enabled = False
        Me.btnsaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsaldo.Size = New System.Drawing.Size(168, 40)
        Me.btnsaldo.Text = "Saldo a Favor"
        Me.btnsaldo.UseVisualStyleBackColor = True
        Me.btnsaldo.Name = "btnsaldo"
        Me.btnsaldo.TabIndex = 0
        '
        'pnlretenciones
        '
        Me.pnlretenciones.Controls.Add(Me.lblreteniva)
        Me.pnlretenciones.Controls.Add(Me.btnrettax)
        Me.pnlretenciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlretenciones.Size = New System.Drawing.Size(170, 84)
        Me.pnlretenciones.Name = "pnlretenciones"
        Me.pnlretenciones.TabIndex = 9
        '
        'lblreteniva
        '
        Me.lblreteniva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblreteniva.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreteniva.Text = "0"
        Me.lblreteniva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblreteniva.Name = "lblreteniva"
        '
        'btnrettax
        '
        Me.btnrettax.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnrettax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrettax.Size = New System.Drawing.Size(168, 40)
        Me.btnrettax.Text = "Retención de Impuestos"
        Me.btnrettax.UseVisualStyleBackColor = True
        Me.btnrettax.Name = "btnrettax"
        Me.btnrettax.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Controls.Add(Me.rbexacto)
        Me.Panel7.Controls.Add(Me.rbmultiple)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Size = New System.Drawing.Size(530, 30)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(4, 8)
        Me.Label21.Size = New System.Drawing.Size(90, 16)
        Me.Label21.Text = "Modo de pago:"
        Me.Label21.Name = "Label21"
        '
        'rbexacto
        '
        Me.rbexacto.Checked = True
        Me.rbexacto.Location = New System.Drawing.Point(100, 6)
        Me.rbexacto.Size = New System.Drawing.Size(110, 20)
        Me.rbexacto.TabStop = True
        Me.rbexacto.Text = "Pago exacto"
        Me.rbexacto.UseVisualStyleBackColor = True
        Me.rbexacto.Name = "rbexacto"
        Me.rbexacto.TabIndex = 0
        '
        'rbmultiple
        '
        Me.rbmultiple.Location = New System.Drawing.Point(215, 6)
        Me.rbmultiple.Size = New System.Drawing.Size(110, 20)
        Me.rbmultiple.Text = "Pago múltiple"
        Me.rbmultiple.UseVisualStyleBackColor = True
        Me.rbmultiple.Name = "rbmultiple"
        Me.rbmultiple.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.lbldeuda1)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.txtlimite)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.lblfechae)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.lblfechavence)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Nu1)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.lblultimafecha)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.lblfechabloq)
        Me.TabPage4.Controls.Add(Me.r2)
        Me.TabPage4.Controls.Add(Me.r3)
        Me.TabPage4.Controls.Add(Me.r4)
        Me.TabPage4.Controls.Add(Me.r5)
        Me.TabPage4.Text = "Crédito"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 15)
        Me.Label9.Size = New System.Drawing.Size(150, 18)
        Me.Label9.Text = "Deuda"
        Me.Label9.Name = "Label9"
        '
        'lbldeuda1
        '
        Me.lbldeuda1.BackColor = System.Drawing.Color.White
        Me.lbldeuda1.Location = New System.Drawing.Point(170, 12)
        Me.lbldeuda1.Size = New System.Drawing.Size(160, 22)
        Me.lbldeuda1.Text = "0"
        Me.lbldeuda1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldeuda1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldeuda1.Name = "lbldeuda1"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 43)
        Me.Label23.Size = New System.Drawing.Size(150, 18)
        Me.Label23.Text = "Crédito disponible"
        Me.Label23.Name = "Label23"
        '
        'txtlimite
        '
        Me.txtlimite.BackColor = System.Drawing.Color.White
        Me.txtlimite.Location = New System.Drawing.Point(170, 40)
        Me.txtlimite.Size = New System.Drawing.Size(160, 22)
        Me.txtlimite.Text = "0"
        Me.txtlimite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtlimite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlimite.Name = "txtlimite"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 71)
        Me.Label7.Size = New System.Drawing.Size(150, 18)
        Me.Label7.Text = "Fecha de emisión"
        Me.Label7.Name = "Label7"
        '
        'lblfechae
        '
        Me.lblfechae.BackColor = System.Drawing.Color.White
        Me.lblfechae.Location = New System.Drawing.Point(170, 68)
        Me.lblfechae.Size = New System.Drawing.Size(160, 22)
        Me.lblfechae.Text = ""
        Me.lblfechae.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechae.Name = "lblfechae"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 99)
        Me.Label12.Size = New System.Drawing.Size(150, 18)
        Me.Label12.Text = "Fecha de vencimiento"
        Me.Label12.Name = "Label12"
        '
        'lblfechavence
        '
        Me.lblfechavence.BackColor = System.Drawing.Color.White
        Me.lblfechavence.Location = New System.Drawing.Point(170, 96)
        Me.lblfechavence.Size = New System.Drawing.Size(160, 22)
        Me.lblfechavence.Text = ""
        Me.lblfechavence.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechavence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechavence.Name = "lblfechavence"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 127)
        Me.Label10.Size = New System.Drawing.Size(150, 18)
        Me.Label10.Text = "Días de crédito"
        Me.Label10.Name = "Label10"
        '
        'Nu1
        '
        Me.Nu1.Location = New System.Drawing.Point(170, 124)
        Me.Nu1.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.Nu1.Size = New System.Drawing.Size(80, 20)
        Me.Nu1.Name = "Nu1"
        Me.Nu1.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 155)
        Me.Label11.Size = New System.Drawing.Size(150, 18)
        Me.Label11.Text = "Última fecha"
        Me.Label11.Name = "Label11"
        '
        'lblultimafecha
        '
        Me.lblultimafecha.BackColor = System.Drawing.Color.White
        Me.lblultimafecha.Location = New System.Drawing.Point(170, 152)
        Me.lblultimafecha.Size = New System.Drawing.Size(160, 22)
        Me.lblultimafecha.Text = ""
        Me.lblultimafecha.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblultimafecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblultimafecha.Name = "lblultimafecha"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 183)
        Me.Label13.Size = New System.Drawing.Size(150, 18)
        Me.Label13.Text = "Fecha de bloqueo"
        Me.Label13.Name = "Label13"
        '
        'lblfechabloq
        '
        Me.lblfechabloq.BackColor = System.Drawing.Color.White
        Me.lblfechabloq.Location = New System.Drawing.Point(170, 180)
        Me.lblfechabloq.Size = New System.Drawing.Size(160, 22)
        Me.lblfechabloq.Text = ""
        Me.lblfechabloq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechabloq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechabloq.Name = "lblfechabloq"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblPordonde)
        Me.Panel2.Controls.Add(Me.TxtSearch)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.lblinforma)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.txtrifcaja)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtnombrecaja)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtdircaja)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.txttelcaja)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtemail)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmbjuridica)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.cmbidentifica)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.cmbcontribuye)
        Me.Panel2.Controls.Add(Me.btnmoredata)
        Me.Panel2.Controls.Add(Me.lblstatus)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.cmbvende)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.cmbcontrol)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.lblsub)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.lbldesc1)
        Me.Panel2.Controls.Add(Me.pidcto)
        Me.Panel2.Controls.Add(Me.btnservicio)
        Me.Panel2.Controls.Add(Me.lblrecar)
        Me.Panel2.Controls.Add(Me.pirecargo)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.lblpiva)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lbliva4)
        Me.Panel2.Controls.Add(Me.lblotriva)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.LblPropinaMain)
        Me.Panel2.Controls.Add(Me.pbpicpropina)
        Me.Panel2.Controls.Add(Me.btnpropina)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.lblavanceef)
        Me.Panel2.Controls.Add(Me.PnlIGTF)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.lblfinal)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.lblpagado)
        Me.Panel2.Controls.Add(Me.lbldetcambio)
        Me.Panel2.Controls.Add(Me.lblcambio)
        Me.Panel2.Controls.Add(Me.pict1)
        Me.Panel2.Controls.Add(Me.lblpgo)
        Me.Panel2.Controls.Add(Me.lbltipodevenTa)
        Me.Panel2.Controls.Add(Me.LblUltimoPago)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btndescuento)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 1
        '
        'LblPordonde
        '
        Me.LblPordonde.Location = New System.Drawing.Point(4, 6)
        Me.LblPordonde.Size = New System.Drawing.Size(110, 18)
        Me.LblPordonde.Text = "Por RIF"
        Me.LblPordonde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPordonde.Name = "LblPordonde"
        '
        'TxtSearch
        '
        Me.TxtSearch.Location = New System.Drawing.Point(118, 4)
        Me.TxtSearch.Size = New System.Drawing.Size(200, 21)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(322, 3)
        Me.Button5.Size = New System.Drawing.Size(100, 23)
        Me.Button5.Text = "Buscar"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 1
        '
        'lblinforma
        '
        Me.lblinforma.ForeColor = System.Drawing.Color.White
        Me.lblinforma.Location = New System.Drawing.Point(4, 27)
        Me.lblinforma.Size = New System.Drawing.Size(418, 20)
        Me.lblinforma.Text = ""
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblinforma.Name = "lblinforma"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(4, 52)
        Me.Label25.Size = New System.Drawing.Size(110, 18)
        Me.Label25.Text = "RIF"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.Name = "Label25"
        '
        'txtrifcaja
        '
        Me.txtrifcaja.Location = New System.Drawing.Point(118, 50)
        Me.txtrifcaja.Size = New System.Drawing.Size(200, 21)
        Me.txtrifcaja.Name = "txtrifcaja"
        Me.txtrifcaja.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(4, 75)
        Me.Label26.Size = New System.Drawing.Size(110, 18)
        Me.Label26.Text = "Nombre"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Name = "Label26"
        '
        'txtnombrecaja
        '
        Me.txtnombrecaja.Location = New System.Drawing.Point(118, 73)
        Me.txtnombrecaja.Size = New System.Drawing.Size(304, 21)
        Me.txtnombrecaja.Name = "txtnombrecaja"
        Me.txtnombrecaja.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(4, 98)
        Me.Label28.Size = New System.Drawing.Size(110, 18)
        Me.Label28.Text = "Dirección"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.Name = "Label28"
        '
        'txtdircaja
        '
        Me.txtdircaja.Location = New System.Drawing.Point(118, 96)
        Me.txtdircaja.Size = New System.Drawing.Size(304, 21)
        Me.txtdircaja.Name = "txtdircaja"
        Me.txtdircaja.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(4, 121)
        Me.Label20.Size = New System.Drawing.Size(110, 18)
        Me.Label20.Text = "Teléfono"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Name = "Label20"
        '
        'txttelcaja
        '
        Me.txttelcaja.Location = New System.Drawing.Point(118, 119)
        Me.txttelcaja.Size = New System.Drawing.Size(200, 21)
        Me.txttelcaja.Name = "txttelcaja"
        Me.txttelcaja.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 144)
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        Me.Label3.Text = "Correo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(118, 142)
        Me.txtemail.Size = New System.Drawing.Size(304, 21)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 167)
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Persona"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Name = "Label1"
        '
        'cmbjuridica
        '
        Me.cmbjuridica.Location = New System.Drawing.Point(118, 165)
        Me.cmbjuridica.Size = New System.Drawing.Size(200, 21)
        Me.cmbjuridica.FormattingEnabled = True
        Me.cmbjuridica.Name = "cmbjuridica"
        Me.cmbjuridica.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(4, 190)
        Me.Label17.Size = New System.Drawing.Size(110, 18)
        Me.Label17.Text = "Identificación"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Name = "Label17"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Location = New System.Drawing.Point(118, 188)
        Me.cmbidentifica.Size = New System.Drawing.Size(200, 21)
        Me.cmbidentifica.FormattingEnabled = True
        Me.cmbidentifica.Name = "cmbidentifica"
        Me.cmbidentifica.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(4, 213)
        Me.Label22.Size = New System.Drawing.Size(110, 18)
        Me.Label22.Text = "Contribuyente"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Name = "Label22"
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Location = New System.Drawing.Point(118, 211)
        Me.cmbcontribuye.Size = New System.Drawing.Size(200, 21)
        Me.cmbcontribuye.FormattingEnabled = True
        Me.cmbcontribuye.Name = "cmbcontribuye"
        Me.cmbcontribuye.TabIndex = 9
        '
        'btnmoredata
        '
        Me.btnmoredata.Enabled = False
        Me.btnmoredata.Location = New System.Drawing.Point(322, 210)
        Me.btnmoredata.Size = New System.Drawing.Size(100, 23)
        Me.btnmoredata.Text = "Más datos"
        Me.btnmoredata.UseVisualStyleBackColor = True
        Me.btnmoredata.Name = "btnmoredata"
        Me.btnmoredata.TabIndex = 10
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Location = New System.Drawing.Point(4, 234)
        Me.lblstatus.Size = New System.Drawing.Size(418, 20)
        Me.lblstatus.Text = ""
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblstatus.Name = "lblstatus"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(4, 259)
        Me.Label33.Size = New System.Drawing.Size(110, 18)
        Me.Label33.Text = "Mesonero"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label33.Name = "Label33"
        '
        'cmbvende
        '
        Me.cmbvende.Location = New System.Drawing.Point(118, 257)
        Me.cmbvende.Size = New System.Drawing.Size(200, 21)
        Me.cmbvende.FormattingEnabled = True
        Me.cmbvende.Name = "cmbvende"
        Me.cmbvende.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 282)
        Me.Label14.Size = New System.Drawing.Size(110, 18)
        Me.Label14.Text = "Nro. Control"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Name = "Label14"
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Location = New System.Drawing.Point(118, 280)
        Me.cmbcontrol.Size = New System.Drawing.Size(200, 21)
        Me.cmbcontrol.FormattingEnabled = True
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(4, 305)
        Me.Label31.Size = New System.Drawing.Size(110, 18)
        Me.Label31.Text = "Sub-Total"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Name = "Label31"
        '
        'lblsub
        '
        Me.lblsub.BackColor = System.Drawing.Color.White
        Me.lblsub.Location = New System.Drawing.Point(118, 303)
        Me.lblsub.Size = New System.Drawing.Size(200, 21)
        Me.lblsub.Text = "0"
        Me.lblsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsub.Name = "lblsub"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(322, 305)
        Me.Label18.Size = New System.Drawing.Size(100, 18)
        Me.Label18.Text = ""
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Name = "Label18"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(4, 328)
        Me.Label32.Size = New System.Drawing.Size(110, 18)
        Me.Label32.Text = "Descuento"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Name = "Label32"
        '
        'lbldesc1
        '
        Me.lbldesc1.BackColor = System.Drawing.Color.White
        Me.lbldesc1.Location = New System.Drawing.Point(118, 326)
        Me.lbldesc1.Size = New System.Drawing.Size(200, 21)
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldesc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldesc1.Name = "lbldesc1"
        '
        'pidcto
        '
        Me.pidcto.Location = New System.Drawing.Point(322, 326)
        Me.pidcto.Size = New System.Drawing.Size(21, 21)
        Me.pidcto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pidcto.TabStop = False
        Me.pidcto.Name = "pidcto"
        '
        'btnservicio
        '
        Me.btnservicio.Location = New System.Drawing.Point(4, 348)
        Me.btnservicio.Size = New System.Drawing.Size(110, 23)
        Me.btnservicio.Text = "% Servicio"
        Me.btnservicio.UseVisualStyleBackColor = True
        Me.btnservicio.Name = "btnservicio"
        Me.btnservicio.TabIndex = 13
        '
        'lblrecar
        '
        Me.lblrecar.BackColor = System.Drawing.Color.White
        Me.lblrecar.Location = New System.Drawing.Point(118, 349)
        Me.lblrecar.Size = New System.Drawing.Size(200, 21)
        Me.lblrecar.Text = "0"
        Me.lblrecar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblrecar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblrecar.Name = "lblrecar"
        '
        'pirecargo
        '
        Me.pirecargo.Location = New System.Drawing.Point(322, 349)
        Me.pirecargo.Size = New System.Drawing.Size(21, 21)
        Me.pirecargo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pirecargo.TabStop = False
        Me.pirecargo.Name = "pirecargo"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 374)
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "IVA %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        '
        'lbliva
        '
        Me.lbliva.BackColor = System.Drawing.Color.White
        Me.lbliva.Location = New System.Drawing.Point(118, 372)
        Me.lbliva.Size = New System.Drawing.Size(200, 21)
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbliva.Name = "lbliva"
        '
        'lblpiva
        '
        Me.lblpiva.Location = New System.Drawing.Point(322, 374)
        Me.lblpiva.Size = New System.Drawing.Size(100, 18)
        Me.lblpiva.Text = "0"
        Me.lblpiva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpiva.Name = "lblpiva"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 397)
        Me.Label8.Size = New System.Drawing.Size(110, 18)
        Me.Label8.Text = "Otro impuesto %"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Name = "Label8"
        '
        'lbliva4
        '
        Me.lbliva4.BackColor = System.Drawing.Color.White
        Me.lbliva4.Location = New System.Drawing.Point(118, 395)
        Me.lbliva4.Size = New System.Drawing.Size(200, 21)
        Me.lbliva4.Text = "0"
        Me.lbliva4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbliva4.Name = "lbliva4"
        '
        'lblotriva
        '
        Me.lblotriva.Location = New System.Drawing.Point(322, 397)
        Me.lblotriva.Size = New System.Drawing.Size(100, 18)
        Me.lblotriva.Text = "0"
        Me.lblotriva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblotriva.Name = "lblotriva"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(4, 420)
        Me.Label34.Size = New System.Drawing.Size(110, 18)
        Me.Label34.Text = "Propina"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label34.Name = "Label34"
        '
        'LblPropinaMain
        '
        Me.LblPropinaMain.BackColor = System.Drawing.Color.White
        Me.LblPropinaMain.Location = New System.Drawing.Point(118, 418)
        Me.LblPropinaMain.Size = New System.Drawing.Size(200, 21)
        Me.LblPropinaMain.Text = "0"
        Me.LblPropinaMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPropinaMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPropinaMain.Name = "LblPropinaMain"
        '
        'pbpicpropina
        '
        Me.pbpicpropina.Location = New System.Drawing.Point(322, 418)
        Me.pbpicpropina.Size = New System.Drawing.Size(21, 21)
        Me.pbpicpropina.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpicpropina.TabStop = False
        Me.pbpicpropina.Name = "pbpicpropina"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(4, 443)
        Me.Label37.Size = New System.Drawing.Size(110, 18)
        Me.Label37.Text = "Avance de efectivo"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Name = "Label37"
        '
        'lblavanceef
        '
        Me.lblavanceef.BackColor = System.Drawing.Color.White
        Me.lblavanceef.Location = New System.Drawing.Point(118, 441)
        Me.lblavanceef.Size = New System.Drawing.Size(200, 21)
        Me.lblavanceef.Text = "0"
        Me.lblavanceef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblavanceef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblavanceef.Name = "lblavanceef"
        '
        'PnlIGTF
        '
        Me.PnlIGTF.Controls.Add(Me.Label30)
        Me.PnlIGTF.Controls.Add(Me.lblcaligtf)
        Me.PnlIGTF.Controls.Add(Me.lbltotigtf)
        Me.PnlIGTF.Controls.Add(Me.piigtf)
        Me.PnlIGTF.Controls.Add(Me.chkcalcularigt)
        Me.PnlIGTF.Location = New System.Drawing.Point(4, 464)
        Me.PnlIGTF.Size = New System.Drawing.Size(418, 22)
        Me.PnlIGTF.Visible = False
        Me.PnlIGTF.Name = "PnlIGTF"
        Me.PnlIGTF.TabIndex = 14
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(0, 2)
        Me.Label30.Size = New System.Drawing.Size(110, 18)
        Me.Label30.Text = "IGTF"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Name = "Label30"
        '
        'lblcaligtf
        '
        Me.lblcaligtf.Location = New System.Drawing.Point(114, 0)
        Me.lblcaligtf.Size = New System.Drawing.Size(100, 21)
        Me.lblcaligtf.Text = "0"
        Me.lblcaligtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcaligtf.Name = "lblcaligtf"
        '
        'lbltotigtf
        '
        Me.lbltotigtf.Location = New System.Drawing.Point(216, 0)
        Me.lbltotigtf.Size = New System.Drawing.Size(80, 21)
        Me.lbltotigtf.Text = "0"
        Me.lbltotigtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotigtf.Name = "lbltotigtf"
        '
        'piigtf
        '
        Me.piigtf.Location = New System.Drawing.Point(298, 0)
        Me.piigtf.Size = New System.Drawing.Size(21, 21)
        Me.piigtf.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piigtf.TabStop = False
        Me.piigtf.Name = "piigtf"
        '
        'chkcalcularigt
        '
        Me.chkcalcularigt.Location = New System.Drawing.Point(322, 1)
        Me.chkcalcularigt.Size = New System.Drawing.Size(96, 20)
        Me.chkcalcularigt.Text = "Calcular"
        Me.chkcalcularigt.Visible = False
        Me.chkcalcularigt.UseVisualStyleBackColor = True
        Me.chkcalcularigt.Name = "chkcalcularigt"
        Me.chkcalcularigt.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(4, 489)
        Me.Label44.Size = New System.Drawing.Size(110, 18)
        Me.Label44.Text = "Total"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label44.Name = "Label44"
        '
        'lblfinal
        '
        Me.lblfinal.BackColor = System.Drawing.Color.White
        Me.lblfinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfinal.Location = New System.Drawing.Point(118, 487)
        Me.lblfinal.Size = New System.Drawing.Size(200, 21)
        Me.lblfinal.Text = "0"
        Me.lblfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfinal.Name = "lblfinal"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(322, 489)
        Me.Label6.Size = New System.Drawing.Size(100, 18)
        Me.Label6.Text = ""
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(4, 512)
        Me.Label40.Size = New System.Drawing.Size(110, 18)
        Me.Label40.Text = "Total Pagado"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.Name = "Label40"
        '
        'lblpagado
        '
        Me.lblpagado.BackColor = System.Drawing.Color.White
        Me.lblpagado.Location = New System.Drawing.Point(118, 510)
        Me.lblpagado.Size = New System.Drawing.Size(200, 21)
        Me.lblpagado.Text = "0"
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpagado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpagado.Name = "lblpagado"
        '
        'lbldetcambio
        '
        Me.lbldetcambio.Location = New System.Drawing.Point(4, 535)
        Me.lbldetcambio.Size = New System.Drawing.Size(110, 18)
        Me.lbldetcambio.Text = "Total Cambio"
        Me.lbldetcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldetcambio.Name = "lbldetcambio"
        '
        'lblcambio
        '
        Me.lblcambio.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcambio.Location = New System.Drawing.Point(118, 533)
        Me.lblcambio.Size = New System.Drawing.Size(200, 21)
        Me.lblcambio.Text = "0"
        Me.lblcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcambio.Name = "lblcambio"
        '
        'pict1
        '
        Me.pict1.Location = New System.Drawing.Point(322, 533)
        Me.pict1.Size = New System.Drawing.Size(21, 21)
        Me.pict1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pict1.TabStop = False
        Me.pict1.Name = "pict1"
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.Gray
        Me.lblpgo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.Location = New System.Drawing.Point(4, 556)
        Me.lblpgo.Size = New System.Drawing.Size(418, 21)
        Me.lblpgo.Text = ""
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpgo.Name = "lblpgo"
        '
        'lbltipodevenTa
        '
        Me.lbltipodevenTa.Location = New System.Drawing.Point(4, 581)
        Me.lbltipodevenTa.Size = New System.Drawing.Size(110, 18)
        Me.lbltipodevenTa.Text = "Venta de Contado"
        Me.lbltipodevenTa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltipodevenTa.Name = "lbltipodevenTa"
        '
        'LblUltimoPago
        '
        Me.LblUltimoPago.Location = New System.Drawing.Point(118, 581)
        Me.LblUltimoPago.Size = New System.Drawing.Size(304, 18)
        Me.LblUltimoPago.Text = "Sin pago seleccionado"
        Me.LblUltimoPago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblUltimoPago.Name = "LblUltimoPago"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(4, 606)
        Me.Button1.Size = New System.Drawing.Size(136, 36)
        Me.Button1.Text = "&Facturar"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 15
        '
        'btndescuento
        '
        Me.btndescuento.Location = New System.Drawing.Point(145, 606)
        Me.btndescuento.Size = New System.Drawing.Size(136, 36)
        Me.btndescuento.Text = "Descuentos (%)"
        Me.btndescuento.UseVisualStyleBackColor = True
        Me.btndescuento.Name = "btndescuento"
        Me.btndescuento.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(286, 606)
        Me.Button2.Size = New System.Drawing.Size(136, 36)
        Me.Button2.Text = "&Regresar"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblidcl)
        Me.Panel1.Controls.Add(Me.lblllamada)
        Me.Panel1.Controls.Add(Me.lblpayprev)
        Me.Panel1.Controls.Add(Me.lblrper)
        Me.Panel1.Controls.Add(Me.lblprd)
        Me.Panel1.Controls.Add(Me.lblextradatos)
        Me.Panel1.Controls.Add(Me.lbladjuntar)
        Me.Panel1.Controls.Add(Me.lblmonedaNTE)
        Me.Panel1.Controls.Add(Me.lblncodePed)
        Me.Panel1.Controls.Add(Me.lbltotalreal)
        Me.Panel1.Controls.Add(Me.lbltotalarticulos)
        Me.Panel1.Controls.Add(Me.lbldetcuenta)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblb1)
        Me.Panel1.Controls.Add(Me.lblb2)
        Me.Panel1.Controls.Add(Me.lblb3)
        Me.Panel1.Controls.Add(Me.lblb4)
        Me.Panel1.Controls.Add(Me.lblb5)
        Me.Panel1.Controls.Add(Me.lblexento)
        Me.Panel1.Controls.Add(Me.lbli1)
        Me.Panel1.Controls.Add(Me.lbli2)
        Me.Panel1.Controls.Add(Me.lbli3)
        Me.Panel1.Controls.Add(Me.lblafavorA)
        Me.Panel1.Controls.Add(Me.lblafavorB)
        Me.Panel1.Controls.Add(Me.lblafavorC)
        Me.Panel1.Controls.Add(Me.lblafav1)
        Me.Panel1.Controls.Add(Me.lblafav2)
        Me.Panel1.Controls.Add(Me.lblafav3)
        Me.Panel1.Controls.Add(Me.lbltdebit0)
        Me.Panel1.Controls.Add(Me.lbltdebit1)
        Me.Panel1.Controls.Add(Me.lbltdebit2)
        Me.Panel1.Controls.Add(Me.lbltcredit0)
        Me.Panel1.Controls.Add(Me.lbltcredit1)
        Me.Panel1.Controls.Add(Me.lbltcredit2)
        Me.Panel1.Controls.Add(Me.lblpm0)
        Me.Panel1.Controls.Add(Me.lblpm1)
        Me.Panel1.Controls.Add(Me.lblpm2)
        Me.Panel1.Controls.Add(Me.lblotro1)
        Me.Panel1.Controls.Add(Me.lblotro2)
        Me.Panel1.Controls.Add(Me.lblespecial1)
        Me.Panel1.Controls.Add(Me.lblespecial2)
        Me.Panel1.Controls.Add(Me.lbldet_tdebit)
        Me.Panel1.Controls.Add(Me.lbldet_tcredit)
        Me.Panel1.Controls.Add(Me.lbldet_especial)
        Me.Panel1.Controls.Add(Me.lbldet_otrnacional)
        Me.Panel1.Controls.Add(Me.lbldet_internacional)
        Me.Panel1.Controls.Add(Me.lbldet_cheques)
        Me.Panel1.Controls.Add(Me.lbldet_pmovil)
        Me.Panel1.Controls.Add(Me.LblHuespedName)
        Me.Panel1.Controls.Add(Me.LblHUespedci)
        Me.Panel1.Controls.Add(Me.LblIdMembresia)
        Me.Panel1.Controls.Add(Me.LblAplicableIgtf)
        Me.Panel1.Controls.Add(Me.LblPedidoNro)
        Me.Panel1.Controls.Add(Me.LblPropinaA)
        Me.Panel1.Controls.Add(Me.LblPropinaB)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Visible = False
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 3
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(0, 0)
        Me.lblidcl.Size = New System.Drawing.Size(10, 20)
        Me.lblidcl.Text = "0"
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.TabIndex = 0
        '
        'lblllamada
        '
        Me.lblllamada.AutoSize = True
        Me.lblllamada.Text = "0"
        Me.lblllamada.Name = "lblllamada"
        '
        'lblpayprev
        '
        Me.lblpayprev.AutoSize = True
        Me.lblpayprev.Text = "0"
        Me.lblpayprev.Name = "lblpayprev"
        '
        'lblrper
        '
        Me.lblrper.AutoSize = True
        Me.lblrper.Text = "0"
        Me.lblrper.Name = "lblrper"
        '
        'lblprd
        '
        Me.lblprd.AutoSize = True
        Me.lblprd.Text = "0"
        Me.lblprd.Name = "lblprd"
        '
        'lblextradatos
        '
        Me.lblextradatos.AutoSize = True
        Me.lblextradatos.Text = ""
        Me.lblextradatos.Name = "lblextradatos"
        '
        'lbladjuntar
        '
        Me.lbladjuntar.AutoSize = True
        Me.lbladjuntar.Text = ""
        Me.lbladjuntar.Name = "lbladjuntar"
        '
        'lblmonedaNTE
        '
        Me.lblmonedaNTE.AutoSize = True
        Me.lblmonedaNTE.Text = ""
        Me.lblmonedaNTE.Name = "lblmonedaNTE"
        '
        'lblncodePed
        '
        Me.lblncodePed.AutoSize = True
        Me.lblncodePed.Text = ""
        Me.lblncodePed.Name = "lblncodePed"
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Text = ""
        Me.Label4.Name = "Label4"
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
        'lblb5
        '
        Me.lblb5.AutoSize = True
        Me.lblb5.Text = "0"
        Me.lblb5.Name = "lblb5"
        '
        'lblexento
        '
        Me.lblexento.AutoSize = True
        Me.lblexento.Text = "0"
        Me.lblexento.Name = "lblexento"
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
        'lbltdebit0
        '
        Me.lbltdebit0.AutoSize = True
        Me.lbltdebit0.Text = "0"
        Me.lbltdebit0.Name = "lbltdebit0"
        '
        'lbltdebit1
        '
        Me.lbltdebit1.AutoSize = True
        Me.lbltdebit1.Text = "0"
        Me.lbltdebit1.Name = "lbltdebit1"
        '
        'lbltdebit2
        '
        Me.lbltdebit2.AutoSize = True
        Me.lbltdebit2.Text = "0"
        Me.lbltdebit2.Name = "lbltdebit2"
        '
        'lbltcredit0
        '
        Me.lbltcredit0.AutoSize = True
        Me.lbltcredit0.Text = "0"
        Me.lbltcredit0.Name = "lbltcredit0"
        '
        'lbltcredit1
        '
        Me.lbltcredit1.AutoSize = True
        Me.lbltcredit1.Text = "0"
        Me.lbltcredit1.Name = "lbltcredit1"
        '
        'lbltcredit2
        '
        Me.lbltcredit2.AutoSize = True
        Me.lbltcredit2.Text = "0"
        Me.lbltcredit2.Name = "lbltcredit2"
        '
        'lblpm0
        '
        Me.lblpm0.AutoSize = True
        Me.lblpm0.Text = "0"
        Me.lblpm0.Name = "lblpm0"
        '
        'lblpm1
        '
        Me.lblpm1.AutoSize = True
        Me.lblpm1.Text = "0"
        Me.lblpm1.Name = "lblpm1"
        '
        'lblpm2
        '
        Me.lblpm2.AutoSize = True
        Me.lblpm2.Text = "0"
        Me.lblpm2.Name = "lblpm2"
        '
        'lblotro1
        '
        Me.lblotro1.AutoSize = True
        Me.lblotro1.Text = "0"
        Me.lblotro1.Name = "lblotro1"
        '
        'lblotro2
        '
        Me.lblotro2.AutoSize = True
        Me.lblotro2.Text = "0"
        Me.lblotro2.Name = "lblotro2"
        '
        'lblespecial1
        '
        Me.lblespecial1.AutoSize = True
        Me.lblespecial1.Text = "0"
        Me.lblespecial1.Name = "lblespecial1"
        '
        'lblespecial2
        '
        Me.lblespecial2.AutoSize = True
        Me.lblespecial2.Text = "0"
        Me.lblespecial2.Name = "lblespecial2"
        '
        'lbldet_tdebit
        '
        Me.lbldet_tdebit.AutoSize = True
        Me.lbldet_tdebit.Text = ""
        Me.lbldet_tdebit.Name = "lbldet_tdebit"
        '
        'lbldet_tcredit
        '
        Me.lbldet_tcredit.AutoSize = True
        Me.lbldet_tcredit.Text = ""
        Me.lbldet_tcredit.Name = "lbldet_tcredit"
        '
        'lbldet_especial
        '
        Me.lbldet_especial.AutoSize = True
        Me.lbldet_especial.Text = ""
        Me.lbldet_especial.Name = "lbldet_especial"
        '
        'lbldet_otrnacional
        '
        Me.lbldet_otrnacional.AutoSize = True
        Me.lbldet_otrnacional.Text = ""
        Me.lbldet_otrnacional.Name = "lbldet_otrnacional"
        '
        'lbldet_internacional
        '
        Me.lbldet_internacional.AutoSize = True
        Me.lbldet_internacional.Text = ""
        Me.lbldet_internacional.Name = "lbldet_internacional"
        '
        'lbldet_cheques
        '
        Me.lbldet_cheques.AutoSize = True
        Me.lbldet_cheques.Text = ""
        Me.lbldet_cheques.Name = "lbldet_cheques"
        '
        'lbldet_pmovil
        '
        Me.lbldet_pmovil.AutoSize = True
        Me.lbldet_pmovil.Text = ""
        Me.lbldet_pmovil.Name = "lbldet_pmovil"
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
        'LblIdMembresia
        '
        Me.LblIdMembresia.AutoSize = True
        Me.LblIdMembresia.Text = "0"
        Me.LblIdMembresia.Name = "LblIdMembresia"
        '
        'LblAplicableIgtf
        '
        Me.LblAplicableIgtf.AutoSize = True
        Me.LblAplicableIgtf.Text = "0"
        Me.LblAplicableIgtf.Name = "LblAplicableIgtf"
        '
        'LblPedidoNro
        '
        Me.LblPedidoNro.AutoSize = True
        Me.LblPedidoNro.Text = "0"
        Me.LblPedidoNro.Name = "LblPedidoNro"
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
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado Manualmente"
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        '
        'AlternarPagoExactoPagoMultipleToolStripMenuItem
        '
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Text = "Alternar Pago Exacto / Pago Múltiple"
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Name = "AlternarPagoExactoPagoMultipleToolStripMenuItem"
        '
        'AccesosRapidosAMediosDePagosToolStripMenuItem
        '
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem.Text = "Accesos rápidos a medios de pago"
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnumedio1, Me.ToolStripSeparator3, Me.mnumedio2, Me.mnumedio3, Me.mnumedio4, Me.mnumedio5, Me.mnumedio6, Me.mnumedio7, Me.mnumedio8, Me.mnumedio9, Me.mnumedio10, Me.mnumedio11})
        Me.AccesosRapidosAMediosDePagosToolStripMenuItem.Name = "AccesosRapidosAMediosDePagosToolStripMenuItem"
        '
        'mnumedio1
        '
        Me.mnumedio1.Text = "Efectivo"
        Me.mnumedio1.Name = "mnumedio1"
        '
        'mnumedio2
        '
        Me.mnumedio2.Text = "Tarjeta de Débito"
        Me.mnumedio2.Name = "mnumedio2"
        '
        'mnumedio3
        '
        Me.mnumedio3.Text = "Tarjeta de Crédito"
        Me.mnumedio3.Name = "mnumedio3"
        '
        'mnumedio4
        '
        Me.mnumedio4.Text = "Transferencia / Otros"
        Me.mnumedio4.Name = "mnumedio4"
        '
        'mnumedio5
        '
        Me.mnumedio5.Text = "Divisas"
        Me.mnumedio5.Name = "mnumedio5"
        '
        'mnumedio6
        '
        Me.mnumedio6.Text = "Cheque"
        Me.mnumedio6.Name = "mnumedio6"
        '
        'mnumedio7
        '
        Me.mnumedio7.Text = "Saldo a Favor"
        Me.mnumedio7.Name = "mnumedio7"
        '
        'mnumedio8
        '
        Me.mnumedio8.Text = "Retención de Impuestos"
        Me.mnumedio8.Name = "mnumedio8"
        '
        'mnumedio9
        '
        Me.mnumedio9.Text = "Pago Móvil"
        Me.mnumedio9.Name = "mnumedio9"
        '
        'mnumedio10
        '
        Me.mnumedio10.Text = "Internacional"
        Me.mnumedio10.Name = "mnumedio10"
        '
        'mnumedio11
        '
        Me.mnumedio11.Text = "Venta a Crédito"
        Me.mnumedio11.Name = "mnumedio11"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'r2
        '
        Me.r2.Location = New System.Drawing.Point(12, 211)
        Me.r2.Size = New System.Drawing.Size(85, 20)
        Me.r2.Text = "15 días"
        Me.r2.UseVisualStyleBackColor = True
        Me.r2.TabIndex = 1
        Me.r2.Name = "r2"
        '
        'r3
        '
        Me.r3.Location = New System.Drawing.Point(100, 211)
        Me.r3.Size = New System.Drawing.Size(85, 20)
        Me.r3.Text = "30 días"
        Me.r3.UseVisualStyleBackColor = True
        Me.r3.TabIndex = 2
        Me.r3.Name = "r3"
        '
        'r4
        '
        Me.r4.Location = New System.Drawing.Point(188, 211)
        Me.r4.Size = New System.Drawing.Size(85, 20)
        Me.r4.Text = "45 días"
        Me.r4.UseVisualStyleBackColor = True
        Me.r4.TabIndex = 3
        Me.r4.Name = "r4"
        '
        'r5
        '
        Me.r5.Location = New System.Drawing.Point(276, 211)
        Me.r5.Size = New System.Drawing.Size(85, 20)
        Me.r5.Text = "60 días"
        Me.r5.UseVisualStyleBackColor = True
        Me.r5.TabIndex = 4
        Me.r5.Name = "r5"
        '
        'Panel13
        '
        Me.Panel13.Name = "Panel13"
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        '
        'pnlretcash
        '
        Me.pnlretcash.Name = "pnlretcash"
        '
        'btnretiroefectivo
        '
        Me.btnretiroefectivo.Name = "btnretiroefectivo"
        '
        'pnlerrorpagos
        '
        Me.pnlerrorpagos.Name = "pnlerrorpagos"
        '
        'Panel3
        '
        Me.Panel3.Name = "Panel3"
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        '
        'btnpropina
        '
        Me.btnpropina.Location = New System.Drawing.Point(345, 416)
        Me.btnpropina.Size = New System.Drawing.Size(77, 24)
        Me.btnpropina.Text = "Propina"
        Me.btnpropina.UseVisualStyleBackColor = True
        Me.btnpropina.TabIndex = 18
        Me.btnpropina.Name = "btnpropina"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'tpl1
        '
        '
        'Pagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pagos"
        Me.Name = "Pagos"
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pidcto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pirecargo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbpicpropina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piigtf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pict1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PnlIGTF.ResumeLayout(False)
        Me.PnlIGTF.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnlretenciones.ResumeLayout(False)
        Me.pnlretenciones.PerformLayout()
        Me.pnlsaldoafav.ResumeLayout(False)
        Me.pnlsaldoafav.PerformLayout()
        Me.pnlcheques.ResumeLayout(False)
        Me.pnlcheques.PerformLayout()
        Me.pnlinternacional.ResumeLayout(False)
        Me.pnlinternacional.PerformLayout()
        Me.pnlotrmon.ResumeLayout(False)
        Me.pnlotrmon.PerformLayout()
        Me.pnltrans.ResumeLayout(False)
        Me.pnltrans.PerformLayout()
        Me.pnlpmovil.ResumeLayout(False)
        Me.pnlpmovil.PerformLayout()
        Me.pnltcredit.ResumeLayout(False)
        Me.pnltcredit.PerformLayout()
        Me.pnltdebit.ResumeLayout(False)
        Me.pnltdebit.PerformLayout()
        Me.pnlcash.ResumeLayout(False)
        Me.pnlcash.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tabformasp.ResumeLayout(False)
        Me.tabformasp.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Plock.ResumeLayout(False)
        Me.Plock.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Emisiones
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Emisiones))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnularDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbllaotraMoneda = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltotalventa = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpropinas = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblShowIGTF = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblretiroefec = New System.Windows.Forms.Label()
        Me.lbldesprotot = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPorcenDescGlogalFCT = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbldespro = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblrecarga = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos1 = New System.Windows.Forms.Label()
        Me.lbldesc = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltable = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblTotalVentaTerceros = New System.Windows.Forms.Label()
        Me.lblb4T = New System.Windows.Forms.Label()
        Me.lbli3T = New System.Windows.Forms.Label()
        Me.lbli1T = New System.Windows.Forms.Label()
        Me.lbli2T = New System.Windows.Forms.Label()
        Me.lblexT = New System.Windows.Forms.Label()
        Me.lblb3T = New System.Windows.Forms.Label()
        Me.lblb2T = New System.Windows.Forms.Label()
        Me.lblB1T = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblhidemone = New System.Windows.Forms.Label()
        Me.lblextradatos = New System.Windows.Forms.Label()
        Me.lbldetallepago = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbltransporte = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblcheckpos = New System.Windows.Forms.Label()
        Me.lblemail = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.lbluid = New System.Windows.Forms.Label()
        Me.lblidentifica = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbljuridica = New System.Windows.Forms.Label()
        Me.lctrl = New System.Windows.Forms.Label()
        Me.lblcontribuye = New System.Windows.Forms.Label()
        Me.ldateafec = New System.Windows.Forms.Label()
        Me.lserial = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lafec = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lusuario = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblvendedor = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ldoc = New System.Windows.Forms.Label()
        Me.lequipo = New System.Windows.Forms.Label()
        Me.ltipo = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lextras = New System.Windows.Forms.Label()
        Me.lfecha = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lbltel = New System.Windows.Forms.Label()
        Me.lvence = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbldir = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.lhora = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lcondicion = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblbucleserial = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPgoNC = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.lbldesprotot1 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.LblSubTotalNCD = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.TblTop = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblTotalNotaDiv = New System.Windows.Forms.Label()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblMOnedaFavorSaldo = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.CmbPayDestino = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TblPagos = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btndeletepay = New System.Windows.Forms.Button()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblPagadoE = New System.Windows.Forms.Label()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New System.Windows.Forms.Label()
        Me.BtnAddMedios = New System.Windows.Forms.Button()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.LblTotalNota = New System.Windows.Forms.Label()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlallncd = New System.Windows.Forms.ToolStripButton()
        Me.btndevol = New System.Windows.Forms.ToolStripButton()
        Me.tlncadjust = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlfacturar = New System.Windows.Forms.ToolStripButton()
        Me.tlsepara1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ReimprimeDocumentoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.tlstatus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblfilla = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSeePayWay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblmainubica = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblidterceros = New System.Windows.Forms.Label()
        Me.LblNombreTerceros = New System.Windows.Forms.Label()
        Me.LblRifTerceros = New System.Windows.Forms.Label()
        Me.lblTotalNotaThirds = New System.Windows.Forms.Label()
        Me.lbla4T = New System.Windows.Forms.Label()
        Me.lblE3T = New System.Windows.Forms.Label()
        Me.lblE1T = New System.Windows.Forms.Label()
        Me.lblE2T = New System.Windows.Forms.Label()
        Me.lblaexT = New System.Windows.Forms.Label()
        Me.lbla3T = New System.Windows.Forms.Label()
        Me.lbla2T = New System.Windows.Forms.Label()
        Me.lbla1T = New System.Windows.Forms.Label()
        Me.lblotroimp = New System.Windows.Forms.Label()
        Me.lblbultos = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblPagadoDev = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.LblNuevoFormato = New System.Windows.Forms.Label()
        Me.lblqtydevuelto = New System.Windows.Forms.Label()
        Me.lbligtfpromedio = New System.Windows.Forms.Label()
        Me.lbligtf = New System.Windows.Forms.Label()
        Me.lbltasacambio1 = New System.Windows.Forms.Label()
        Me.lblvtasaCambioX = New System.Windows.Forms.Label()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.Llabel81 = New System.Windows.Forms.Label()
        Me.LblPorser = New System.Windows.Forms.Label()
        Me.lblPorcenDescGlogalNCD = New System.Windows.Forms.Label()
        Me.LblCostos = New System.Windows.Forms.Label()
        Me.lbldespro1 = New System.Windows.Forms.Label()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.lblotramone = New System.Windows.Forms.Label()
        Me.lbla4 = New System.Windows.Forms.Label()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.lblaex = New System.Windows.Forms.Label()
        Me.lble1 = New System.Windows.Forms.Label()
        Me.lble2 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lble3 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TblTop.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TblPagos.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Plock.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(838, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnularDocumentoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'AnularDocumentoToolStripMenuItem
        '
        Me.AnularDocumentoToolStripMenuItem.Image = My.Resources.Resources.delete1
        Me.AnularDocumentoToolStripMenuItem.Name = "AnularDocumentoToolStripMenuItem"
        Me.AnularDocumentoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AnularDocumentoToolStripMenuItem.Text = "&Anular Documento"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(838, 478)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(830, 448)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Detalles de documento"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 176.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(824, 442)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 357)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(819, 82)
        Me.TableLayoutPanel3.TabIndex = 71
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lbllaotraMoneda, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltotalventa, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(640, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.36842!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.63158!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(176, 76)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'lbllaotraMoneda
        '
        Me.lbllaotraMoneda.BackColor = System.Drawing.Color.Black
        Me.lbllaotraMoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllaotraMoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbllaotraMoneda.ForeColor = System.Drawing.Color.Gold
        Me.lbllaotraMoneda.Location = New System.Drawing.Point(3, 53)
        Me.lbllaotraMoneda.Name = "lbllaotraMoneda"
        Me.lbllaotraMoneda.Size = New System.Drawing.Size(170, 23)
        Me.lbllaotraMoneda.TabIndex = 167
        Me.lbllaotraMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 25)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalventa
        '
        Me.lbltotalventa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalventa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalventa.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalventa.Location = New System.Drawing.Point(3, 25)
        Me.lbltotalventa.Name = "lbltotalventa"
        Me.lbltotalventa.Size = New System.Drawing.Size(170, 28)
        Me.lbltotalventa.TabIndex = 0
        Me.lbltotalventa.Text = "0"
        Me.lbltotalventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 6
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblpropinas, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblShowIGTF, 5, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label31, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label43, 5, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel9, 4, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblretiroefec, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lbldesprotot, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel10, 3, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel8, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblpedido, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblrecarga, 3, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.lblmoneda, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label24, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblrenglon, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lbltotalarticulos1, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.lbldesc, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.lblimpuestos, 4, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.LinkLabel1, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LBLSUBtotal, 5, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.53623!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.18841!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(631, 76)
        Me.TableLayoutPanel5.TabIndex = 1
        '
        'lblpropinas
        '
        Me.lblpropinas.BackColor = System.Drawing.Color.Transparent
        Me.lblpropinas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpropinas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpropinas.ForeColor = System.Drawing.Color.Navy
        Me.lblpropinas.Location = New System.Drawing.Point(108, 18)
        Me.lblpropinas.Name = "lblpropinas"
        Me.lblpropinas.Size = New System.Drawing.Size(99, 18)
        Me.lblpropinas.TabIndex = 385
        Me.lblpropinas.Text = "0"
        Me.lblpropinas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(108, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 18)
        Me.Label16.TabIndex = 386
        Me.Label16.Text = "Propinas"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblShowIGTF
        '
        Me.LblShowIGTF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblShowIGTF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblShowIGTF.ForeColor = System.Drawing.Color.Navy
        Me.LblShowIGTF.Location = New System.Drawing.Point(528, 56)
        Me.LblShowIGTF.Name = "LblShowIGTF"
        Me.LblShowIGTF.Size = New System.Drawing.Size(100, 20)
        Me.LblShowIGTF.TabIndex = 553
        Me.LblShowIGTF.Text = "0"
        Me.LblShowIGTF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label31.Location = New System.Drawing.Point(318, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(99, 18)
        Me.Label31.TabIndex = 184
        Me.Label31.Text = "Otro Cargo"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label43.ForeColor = System.Drawing.Color.Gray
        Me.Label43.Location = New System.Drawing.Point(528, 36)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(100, 20)
        Me.Label43.TabIndex = 554
        Me.Label43.Text = "Total IGTF"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.lbliva, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(423, 39)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(99, 14)
        Me.TableLayoutPanel9.TabIndex = 389
        '
        'lbliva
        '
        Me.lbliva.AutoSize = True
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbliva.Location = New System.Drawing.Point(66, 0)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(30, 14)
        Me.lbliva.TabIndex = 34
        Me.lbliva.Text = "0.0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 14)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Total Iva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblretiroefec
        '
        Me.lblretiroefec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblretiroefec.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretiroefec.ForeColor = System.Drawing.Color.Navy
        Me.lblretiroefec.Location = New System.Drawing.Point(318, 18)
        Me.lblretiroefec.Name = "lblretiroefec"
        Me.lblretiroefec.Size = New System.Drawing.Size(99, 18)
        Me.lblretiroefec.TabIndex = 183
        Me.lblretiroefec.Text = "0"
        Me.lblretiroefec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesprotot
        '
        Me.lbldesprotot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesprotot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesprotot.ForeColor = System.Drawing.Color.Navy
        Me.lbldesprotot.Location = New System.Drawing.Point(423, 18)
        Me.lbldesprotot.Name = "lbldesprotot"
        Me.lbldesprotot.Size = New System.Drawing.Size(99, 18)
        Me.lbldesprotot.TabIndex = 130
        Me.lbldesprotot.Text = "0"
        Me.lbldesprotot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 2
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.lblprr, 1, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(318, 39)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(99, 14)
        Me.TableLayoutPanel10.TabIndex = 390
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label22.Location = New System.Drawing.Point(3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(59, 14)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Recargos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblprr
        '
        Me.lblprr.AutoSize = True
        Me.lblprr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprr.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblprr.Location = New System.Drawing.Point(68, 0)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Size = New System.Drawing.Size(28, 14)
        Me.lblprr.TabIndex = 37
        Me.lblprr.Text = "0.0"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblPorcenDescGlogalFCT, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(213, 39)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(99, 14)
        Me.TableLayoutPanel6.TabIndex = 388
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 14)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Descuentos"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPorcenDescGlogalFCT
        '
        Me.lblPorcenDescGlogalFCT.AutoSize = True
        Me.lblPorcenDescGlogalFCT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPorcenDescGlogalFCT.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPorcenDescGlogalFCT.Location = New System.Drawing.Point(68, 0)
        Me.lblPorcenDescGlogalFCT.Name = "lblPorcenDescGlogalFCT"
        Me.lblPorcenDescGlogalFCT.Size = New System.Drawing.Size(28, 14)
        Me.lblPorcenDescGlogalFCT.TabIndex = 33
        Me.lblPorcenDescGlogalFCT.Text = "0.0"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.lbldespro, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label36, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(423, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(99, 12)
        Me.TableLayoutPanel8.TabIndex = 387
        '
        'lbldespro
        '
        Me.lbldespro.AutoSize = True
        Me.lbldespro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldespro.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespro.ForeColor = System.Drawing.Color.Red
        Me.lbldespro.Location = New System.Drawing.Point(64, 0)
        Me.lbldespro.Name = "lbldespro"
        Me.lbldespro.Size = New System.Drawing.Size(32, 12)
        Me.lbldespro.TabIndex = 34
        Me.lbldespro.Text = "0.0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 12)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "Desc. Uni."
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Pedido"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblpedido.Location = New System.Drawing.Point(3, 18)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(99, 18)
        Me.lblpedido.TabIndex = 4
        Me.lblpedido.Text = "0"
        Me.lblpedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(213, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 18)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Facturado en "
        '
        'lblrecarga
        '
        Me.lblrecarga.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrecarga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecarga.ForeColor = System.Drawing.Color.Navy
        Me.lblrecarga.Location = New System.Drawing.Point(318, 56)
        Me.lblrecarga.Name = "lblrecarga"
        Me.lblrecarga.Size = New System.Drawing.Size(99, 20)
        Me.lblrecarga.TabIndex = 36
        Me.lblrecarga.Text = "0"
        Me.lblrecarga.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmoneda
        '
        Me.lblmoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneda.ForeColor = System.Drawing.Color.Green
        Me.lblmoneda.Location = New System.Drawing.Point(213, 18)
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(99, 18)
        Me.lblmoneda.TabIndex = 54
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(3, 36)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 20)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "Total Renglones"
        '
        'lblrenglon
        '
        Me.lblrenglon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrenglon.Location = New System.Drawing.Point(3, 56)
        Me.lblrenglon.Name = "lblrenglon"
        Me.lblrenglon.Size = New System.Drawing.Size(99, 20)
        Me.lblrenglon.TabIndex = 50
        Me.lblrenglon.Text = "0"
        Me.lblrenglon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(108, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 20)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "Total articulos"
        '
        'lbltotalarticulos1
        '
        Me.lbltotalarticulos1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalarticulos1.Location = New System.Drawing.Point(108, 56)
        Me.lbltotalarticulos1.Name = "lbltotalarticulos1"
        Me.lbltotalarticulos1.Size = New System.Drawing.Size(99, 20)
        Me.lbltotalarticulos1.TabIndex = 48
        Me.lbltotalarticulos1.Text = "0"
        Me.lbltotalarticulos1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesc
        '
        Me.lbldesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc.ForeColor = System.Drawing.Color.Navy
        Me.lbldesc.Location = New System.Drawing.Point(213, 56)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(99, 20)
        Me.lbldesc.TabIndex = 32
        Me.lbldesc.Text = "0"
        Me.lbldesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblimpuestos
        '
        Me.lblimpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblimpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblimpuestos.ForeColor = System.Drawing.Color.Navy
        Me.lblimpuestos.Location = New System.Drawing.Point(423, 56)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(99, 20)
        Me.lblimpuestos.TabIndex = 28
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(528, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(100, 18)
        Me.LinkLabel1.TabIndex = 47
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Sub Total"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.Navy
        Me.LBLSUBtotal.Location = New System.Drawing.Point(528, 18)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(100, 18)
        Me.LBLSUBtotal.TabIndex = 30
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.lbltable)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.lbltipo)
        Me.Panel1.Controls.Add(Me.lblmensaje)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lbltransporte)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblcheckpos)
        Me.Panel1.Controls.Add(Me.lblemail)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lblrif)
        Me.Panel1.Controls.Add(Me.lbluid)
        Me.Panel1.Controls.Add(Me.lblidentifica)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lbljuridica)
        Me.Panel1.Controls.Add(Me.lctrl)
        Me.Panel1.Controls.Add(Me.lblcontribuye)
        Me.Panel1.Controls.Add(Me.ldateafec)
        Me.Panel1.Controls.Add(Me.lserial)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.lafec)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.lusuario)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.lblvendedor)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.ldoc)
        Me.Panel1.Controls.Add(Me.lequipo)
        Me.Panel1.Controls.Add(Me.ltipo)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lextras)
        Me.Panel1.Controls.Add(Me.lfecha)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.lbltel)
        Me.Panel1.Controls.Add(Me.lvence)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.lbldir)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.lblidcliente)
        Me.Panel1.Controls.Add(Me.lhora)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.lcondicion)
        Me.Panel1.Controls.Add(Me.lblcliente)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.lblbucleserial)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(825, 176)
        Me.Panel1.TabIndex = 33
        '
        'lbltable
        '
        Me.lbltable.BackColor = System.Drawing.Color.Gray
        Me.lbltable.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltable.ForeColor = System.Drawing.Color.White
        Me.lbltable.Location = New System.Drawing.Point(200, 41)
        Me.lbltable.Name = "lbltable"
        Me.lbltable.Size = New System.Drawing.Size(49, 18)
        Me.lbltable.TabIndex = 386
        Me.lbltable.Text = "0"
        Me.lbltable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Gainsboro
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(155, 41)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 18)
        Me.Label39.TabIndex = 385
        Me.Label39.Text = "Nro."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Gainsboro
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(0, 41)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 18)
        Me.Label41.TabIndex = 383
        Me.Label41.Text = "Lugar"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblTotalVentaTerceros)
        Me.Panel9.Controls.Add(Me.lblb4T)
        Me.Panel9.Controls.Add(Me.lbli3T)
        Me.Panel9.Controls.Add(Me.lbli1T)
        Me.Panel9.Controls.Add(Me.lbli2T)
        Me.Panel9.Controls.Add(Me.lblexT)
        Me.Panel9.Controls.Add(Me.lblb3T)
        Me.Panel9.Controls.Add(Me.lblb2T)
        Me.Panel9.Controls.Add(Me.lblB1T)
        Me.Panel9.Controls.Add(Me.lblb4)
        Me.Panel9.Controls.Add(Me.lbli3)
        Me.Panel9.Controls.Add(Me.lbli1)
        Me.Panel9.Controls.Add(Me.lbli2)
        Me.Panel9.Controls.Add(Me.lblex)
        Me.Panel9.Controls.Add(Me.lblb3)
        Me.Panel9.Controls.Add(Me.lblb2)
        Me.Panel9.Controls.Add(Me.lblb1)
        Me.Panel9.Controls.Add(Me.lblhidemone)
        Me.Panel9.Controls.Add(Me.lblextradatos)
        Me.Panel9.Controls.Add(Me.lbldetallepago)
        Me.Panel9.Controls.Add(Me.lblpgo)
        Me.Panel9.Location = New System.Drawing.Point(472, 41)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(141, 118)
        Me.Panel9.TabIndex = 11
        Me.Panel9.Visible = False
        '
        'lblTotalVentaTerceros
        '
        Me.lblTotalVentaTerceros.AutoSize = True
        Me.lblTotalVentaTerceros.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalVentaTerceros.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalVentaTerceros.ForeColor = System.Drawing.Color.Black
        Me.lblTotalVentaTerceros.Location = New System.Drawing.Point(93, 69)
        Me.lblTotalVentaTerceros.Name = "lblTotalVentaTerceros"
        Me.lblTotalVentaTerceros.Size = New System.Drawing.Size(23, 25)
        Me.lblTotalVentaTerceros.TabIndex = 406
        Me.lblTotalVentaTerceros.Text = "0"
        Me.lblTotalVentaTerceros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblb4T
        '
        Me.lblb4T.AutoSize = True
        Me.lblb4T.BackColor = System.Drawing.Color.Maroon
        Me.lblb4T.Location = New System.Drawing.Point(60, 78)
        Me.lblb4T.Name = "lblb4T"
        Me.lblb4T.Size = New System.Drawing.Size(15, 17)
        Me.lblb4T.TabIndex = 405
        Me.lblb4T.Text = "0"
        Me.lblb4T.Visible = False
        '
        'lbli3T
        '
        Me.lbli3T.AutoSize = True
        Me.lbli3T.BackColor = System.Drawing.Color.Yellow
        Me.lbli3T.Location = New System.Drawing.Point(45, 98)
        Me.lbli3T.Name = "lbli3T"
        Me.lbli3T.Size = New System.Drawing.Size(15, 17)
        Me.lbli3T.TabIndex = 404
        Me.lbli3T.Text = "0"
        Me.lbli3T.Visible = False
        '
        'lbli1T
        '
        Me.lbli1T.AutoSize = True
        Me.lbli1T.BackColor = System.Drawing.Color.Yellow
        Me.lbli1T.Location = New System.Drawing.Point(11, 98)
        Me.lbli1T.Name = "lbli1T"
        Me.lbli1T.Size = New System.Drawing.Size(15, 17)
        Me.lbli1T.TabIndex = 402
        Me.lbli1T.Text = "0"
        Me.lbli1T.Visible = False
        '
        'lbli2T
        '
        Me.lbli2T.AutoSize = True
        Me.lbli2T.BackColor = System.Drawing.Color.Yellow
        Me.lbli2T.Location = New System.Drawing.Point(29, 97)
        Me.lbli2T.Name = "lbli2T"
        Me.lbli2T.Size = New System.Drawing.Size(15, 17)
        Me.lbli2T.TabIndex = 403
        Me.lbli2T.Text = "0"
        Me.lbli2T.Visible = False
        '
        'lblexT
        '
        Me.lblexT.AutoSize = True
        Me.lblexT.BackColor = System.Drawing.Color.Maroon
        Me.lblexT.Location = New System.Drawing.Point(79, 78)
        Me.lblexT.Name = "lblexT"
        Me.lblexT.Size = New System.Drawing.Size(15, 17)
        Me.lblexT.TabIndex = 401
        Me.lblexT.Text = "0"
        Me.lblexT.Visible = False
        '
        'lblb3T
        '
        Me.lblb3T.AutoSize = True
        Me.lblb3T.BackColor = System.Drawing.Color.Maroon
        Me.lblb3T.Location = New System.Drawing.Point(45, 77)
        Me.lblb3T.Name = "lblb3T"
        Me.lblb3T.Size = New System.Drawing.Size(15, 17)
        Me.lblb3T.TabIndex = 400
        Me.lblb3T.Text = "0"
        Me.lblb3T.Visible = False
        '
        'lblb2T
        '
        Me.lblb2T.AutoSize = True
        Me.lblb2T.BackColor = System.Drawing.Color.Maroon
        Me.lblb2T.Location = New System.Drawing.Point(29, 77)
        Me.lblb2T.Name = "lblb2T"
        Me.lblb2T.Size = New System.Drawing.Size(15, 17)
        Me.lblb2T.TabIndex = 399
        Me.lblb2T.Text = "0"
        Me.lblb2T.Visible = False
        '
        'lblB1T
        '
        Me.lblB1T.AutoSize = True
        Me.lblB1T.BackColor = System.Drawing.Color.Maroon
        Me.lblB1T.Location = New System.Drawing.Point(11, 77)
        Me.lblB1T.Name = "lblB1T"
        Me.lblB1T.Size = New System.Drawing.Size(15, 17)
        Me.lblB1T.TabIndex = 398
        Me.lblB1T.Text = "0"
        Me.lblB1T.Visible = False
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.BackColor = System.Drawing.Color.Maroon
        Me.lblb4.Location = New System.Drawing.Point(60, 37)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(15, 17)
        Me.lblb4.TabIndex = 397
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.BackColor = System.Drawing.Color.Yellow
        Me.lbli3.Location = New System.Drawing.Point(45, 57)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(15, 17)
        Me.lbli3.TabIndex = 396
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.BackColor = System.Drawing.Color.Yellow
        Me.lbli1.Location = New System.Drawing.Point(11, 57)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(15, 17)
        Me.lbli1.TabIndex = 394
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.BackColor = System.Drawing.Color.Yellow
        Me.lbli2.Location = New System.Drawing.Point(29, 56)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(15, 17)
        Me.lbli2.TabIndex = 395
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblex
        '
        Me.lblex.AutoSize = True
        Me.lblex.BackColor = System.Drawing.Color.Maroon
        Me.lblex.Location = New System.Drawing.Point(79, 36)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(15, 17)
        Me.lblex.TabIndex = 393
        Me.lblex.Text = "0"
        Me.lblex.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.BackColor = System.Drawing.Color.Maroon
        Me.lblb3.Location = New System.Drawing.Point(45, 36)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(15, 17)
        Me.lblb3.TabIndex = 392
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.BackColor = System.Drawing.Color.Maroon
        Me.lblb2.Location = New System.Drawing.Point(29, 36)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(15, 17)
        Me.lblb2.TabIndex = 391
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.BackColor = System.Drawing.Color.Maroon
        Me.lblb1.Location = New System.Drawing.Point(11, 36)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(15, 17)
        Me.lblb1.TabIndex = 390
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lblhidemone
        '
        Me.lblhidemone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhidemone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhidemone.ForeColor = System.Drawing.Color.Green
        Me.lblhidemone.Location = New System.Drawing.Point(72, 17)
        Me.lblhidemone.Name = "lblhidemone"
        Me.lblhidemone.Size = New System.Drawing.Size(44, 23)
        Me.lblhidemone.TabIndex = 56
        Me.lblhidemone.Text = "0"
        Me.lblhidemone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblhidemone.Visible = False
        '
        'lblextradatos
        '
        Me.lblextradatos.AutoSize = True
        Me.lblextradatos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextradatos.ForeColor = System.Drawing.Color.Gray
        Me.lblextradatos.Location = New System.Drawing.Point(48, 21)
        Me.lblextradatos.Name = "lblextradatos"
        Me.lblextradatos.Size = New System.Drawing.Size(15, 17)
        Me.lblextradatos.TabIndex = 372
        Me.lblextradatos.Text = "0"
        Me.lblextradatos.Visible = False
        '
        'lbldetallepago
        '
        Me.lbldetallepago.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldetallepago.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetallepago.ForeColor = System.Drawing.Color.Gray
        Me.lbldetallepago.Location = New System.Drawing.Point(14, 23)
        Me.lbldetallepago.Name = "lbldetallepago"
        Me.lbldetallepago.Size = New System.Drawing.Size(10, 10)
        Me.lbldetallepago.TabIndex = 177
        Me.lbldetallepago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldetallepago.Visible = False
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.Gray
        Me.lblpgo.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.Location = New System.Drawing.Point(13, 7)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.Size = New System.Drawing.Size(86, 11)
        Me.lblpgo.TabIndex = 176
        Me.lblpgo.Text = "Saldo a Favor"
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbltipo
        '
        Me.lbltipo.BackColor = System.Drawing.Color.Gray
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.ForeColor = System.Drawing.Color.White
        Me.lbltipo.Location = New System.Drawing.Point(94, 41)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(56, 18)
        Me.lbltipo.TabIndex = 384
        Me.lbltipo.Text = "Mesa"
        Me.lbltipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmensaje
        '
        Me.lblmensaje.BackColor = System.Drawing.Color.Gray
        Me.lblmensaje.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmensaje.ForeColor = System.Drawing.Color.White
        Me.lblmensaje.Location = New System.Drawing.Point(407, 155)
        Me.lblmensaje.Name = "lblmensaje"
        Me.lblmensaje.Size = New System.Drawing.Size(413, 18)
        Me.lblmensaje.TabIndex = 369
        Me.lblmensaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(317, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 18)
        Me.Label10.TabIndex = 368
        Me.Label10.Text = "Mensaje"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltransporte
        '
        Me.lbltransporte.BackColor = System.Drawing.Color.Gray
        Me.lbltransporte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltransporte.ForeColor = System.Drawing.Color.White
        Me.lbltransporte.Location = New System.Drawing.Point(94, 155)
        Me.lbltransporte.Name = "lbltransporte"
        Me.lbltransporte.Size = New System.Drawing.Size(218, 18)
        Me.lbltransporte.TabIndex = 367
        Me.lbltransporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 18)
        Me.Label1.TabIndex = 366
        Me.Label1.Text = "Transporte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcheckpos
        '
        Me.lblcheckpos.BackColor = System.Drawing.Color.Gray
        Me.lblcheckpos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheckpos.ForeColor = System.Drawing.Color.White
        Me.lblcheckpos.Location = New System.Drawing.Point(751, 79)
        Me.lblcheckpos.Name = "lblcheckpos"
        Me.lblcheckpos.Size = New System.Drawing.Size(69, 18)
        Me.lblcheckpos.TabIndex = 365
        Me.lblcheckpos.Text = "0"
        Me.lblcheckpos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcheckpos.Visible = False
        '
        'lblemail
        '
        Me.lblemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.lblemail.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblemail.Location = New System.Drawing.Point(429, 116)
        Me.lblemail.MaxLength = 500
        Me.lblemail.Name = "lblemail"
        Me.lblemail.ReadOnly = True
        Me.lblemail.Size = New System.Drawing.Size(391, 20)
        Me.lblemail.TabIndex = 364
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gainsboro
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(317, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 18)
        Me.Label26.TabIndex = 363
        Me.Label26.Text = "Equipo"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(379, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 18)
        Me.Label2.TabIndex = 362
        Me.Label2.Text = "E-Mail"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(324, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 18)
        Me.Label12.TabIndex = 361
        Me.Label12.Text = "Persona"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrif
        '
        Me.lblrif.BackColor = System.Drawing.Color.Gray
        Me.lblrif.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrif.ForeColor = System.Drawing.Color.White
        Me.lblrif.Location = New System.Drawing.Point(222, 60)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(101, 18)
        Me.lblrif.TabIndex = 360
        Me.lblrif.Text = "0"
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbluid
        '
        Me.lbluid.BackColor = System.Drawing.Color.Gray
        Me.lbluid.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluid.ForeColor = System.Drawing.Color.White
        Me.lbluid.Location = New System.Drawing.Point(94, 136)
        Me.lbluid.Name = "lbluid"
        Me.lbluid.Size = New System.Drawing.Size(218, 18)
        Me.lbluid.TabIndex = 359
        Me.lbluid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidentifica
        '
        Me.lblidentifica.BackColor = System.Drawing.Color.Gray
        Me.lblidentifica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidentifica.ForeColor = System.Drawing.Color.White
        Me.lblidentifica.Location = New System.Drawing.Point(155, 60)
        Me.lblidentifica.Name = "lblidentifica"
        Me.lblidentifica.Size = New System.Drawing.Size(66, 18)
        Me.lblidentifica.TabIndex = 358
        Me.lblidentifica.Text = "Contado"
        Me.lblidentifica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(281, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 21)
        Me.Label6.TabIndex = 353
        Me.Label6.Text = "Nro. Control"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbljuridica
        '
        Me.lbljuridica.BackColor = System.Drawing.Color.Gray
        Me.lbljuridica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbljuridica.ForeColor = System.Drawing.Color.White
        Me.lbljuridica.Location = New System.Drawing.Point(379, 60)
        Me.lbljuridica.Name = "lbljuridica"
        Me.lbljuridica.Size = New System.Drawing.Size(110, 18)
        Me.lbljuridica.TabIndex = 357
        Me.lbljuridica.Text = "Contado"
        Me.lbljuridica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lctrl
        '
        Me.lctrl.BackColor = System.Drawing.Color.DarkGray
        Me.lctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lctrl.ForeColor = System.Drawing.Color.White
        Me.lctrl.Location = New System.Drawing.Point(375, 0)
        Me.lctrl.Name = "lctrl"
        Me.lctrl.Size = New System.Drawing.Size(93, 21)
        Me.lctrl.TabIndex = 351
        Me.lctrl.Text = "0"
        '
        'lblcontribuye
        '
        Me.lblcontribuye.BackColor = System.Drawing.Color.Gray
        Me.lblcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcontribuye.ForeColor = System.Drawing.Color.White
        Me.lblcontribuye.Location = New System.Drawing.Point(490, 60)
        Me.lblcontribuye.Name = "lblcontribuye"
        Me.lblcontribuye.Size = New System.Drawing.Size(123, 18)
        Me.lblcontribuye.TabIndex = 356
        Me.lblcontribuye.Text = "Contado"
        Me.lblcontribuye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldateafec
        '
        Me.ldateafec.BackColor = System.Drawing.Color.DarkGray
        Me.ldateafec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldateafec.ForeColor = System.Drawing.Color.White
        Me.ldateafec.Location = New System.Drawing.Point(691, 22)
        Me.ldateafec.Name = "ldateafec"
        Me.ldateafec.Size = New System.Drawing.Size(129, 18)
        Me.ldateafec.TabIndex = 350
        Me.ldateafec.Text = "10/12/2019"
        Me.ldateafec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lserial
        '
        Me.lserial.BackColor = System.Drawing.Color.Gray
        Me.lserial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lserial.ForeColor = System.Drawing.Color.White
        Me.lserial.Location = New System.Drawing.Point(546, 136)
        Me.lserial.Name = "lserial"
        Me.lserial.Size = New System.Drawing.Size(274, 18)
        Me.lserial.TabIndex = 355
        Me.lserial.Text = "0"
        Me.lserial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gainsboro
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(617, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 18)
        Me.Label23.TabIndex = 349
        Me.Label23.Text = "de Fecha"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 21)
        Me.Label14.TabIndex = 315
        Me.Label14.Text = "Documento"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lafec
        '
        Me.lafec.BackColor = System.Drawing.Color.DarkGray
        Me.lafec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lafec.ForeColor = System.Drawing.Color.White
        Me.lafec.Location = New System.Drawing.Point(691, 0)
        Me.lafec.Name = "lafec"
        Me.lafec.Size = New System.Drawing.Size(129, 21)
        Me.lafec.TabIndex = 348
        Me.lafec.Text = "0"
        Me.lafec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gainsboro
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(253, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 18)
        Me.Label15.TabIndex = 346
        Me.Label15.Text = "Vendedor"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lusuario
        '
        Me.lusuario.BackColor = System.Drawing.Color.Gray
        Me.lusuario.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lusuario.ForeColor = System.Drawing.Color.White
        Me.lusuario.Location = New System.Drawing.Point(470, 22)
        Me.lusuario.Name = "lusuario"
        Me.lusuario.Size = New System.Drawing.Size(143, 18)
        Me.lusuario.TabIndex = 343
        Me.lusuario.Text = "10/12/2008"
        Me.lusuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Gainsboro
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(490, 136)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 18)
        Me.Label35.TabIndex = 352
        Me.Label35.Text = "# Serial"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(617, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 21)
        Me.Label28.TabIndex = 347
        Me.Label28.Text = "Doc. Afecta"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblvendedor
        '
        Me.lblvendedor.BackColor = System.Drawing.Color.Gray
        Me.lblvendedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvendedor.ForeColor = System.Drawing.Color.White
        Me.lblvendedor.Location = New System.Drawing.Point(324, 41)
        Me.lblvendedor.Name = "lblvendedor"
        Me.lblvendedor.Size = New System.Drawing.Size(112, 18)
        Me.lblvendedor.TabIndex = 345
        Me.lblvendedor.Text = "0"
        Me.lblvendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Gainsboro
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(470, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(143, 21)
        Me.Label29.TabIndex = 342
        Me.Label29.Text = "Usuario"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldoc
        '
        Me.ldoc.BackColor = System.Drawing.Color.Gray
        Me.ldoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldoc.ForeColor = System.Drawing.Color.Yellow
        Me.ldoc.Location = New System.Drawing.Point(188, 0)
        Me.ldoc.Name = "ldoc"
        Me.ldoc.Size = New System.Drawing.Size(87, 21)
        Me.ldoc.TabIndex = 316
        Me.ldoc.Text = "0"
        '
        'lequipo
        '
        Me.lequipo.BackColor = System.Drawing.Color.Gray
        Me.lequipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lequipo.ForeColor = System.Drawing.Color.White
        Me.lequipo.Location = New System.Drawing.Point(374, 136)
        Me.lequipo.Name = "lequipo"
        Me.lequipo.Size = New System.Drawing.Size(113, 18)
        Me.lequipo.TabIndex = 341
        Me.lequipo.Text = "10/12/2008"
        Me.lequipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ltipo
        '
        Me.ltipo.BackColor = System.Drawing.Color.DarkGray
        Me.ltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltipo.ForeColor = System.Drawing.Color.Gold
        Me.ltipo.Location = New System.Drawing.Point(94, 0)
        Me.ltipo.Name = "ltipo"
        Me.ltipo.Size = New System.Drawing.Size(93, 21)
        Me.ltipo.TabIndex = 321
        Me.ltipo.Text = "FCT"
        Me.ltipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Gainsboro
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(0, 136)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(93, 18)
        Me.Label27.TabIndex = 340
        Me.Label27.Text = "Cufe/uuid"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gainsboro
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(93, 18)
        Me.Label17.TabIndex = 332
        Me.Label17.Text = "Fecha Emisión"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lextras
        '
        Me.lextras.BackColor = System.Drawing.Color.Gray
        Me.lextras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lextras.ForeColor = System.Drawing.Color.White
        Me.lextras.Location = New System.Drawing.Point(490, 41)
        Me.lextras.Name = "lextras"
        Me.lextras.Size = New System.Drawing.Size(123, 18)
        Me.lextras.TabIndex = 331
        Me.lextras.Text = "Extras"
        Me.lextras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lfecha
        '
        Me.lfecha.BackColor = System.Drawing.Color.Gray
        Me.lfecha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha.ForeColor = System.Drawing.Color.White
        Me.lfecha.Location = New System.Drawing.Point(94, 22)
        Me.lfecha.Name = "lfecha"
        Me.lfecha.Size = New System.Drawing.Size(93, 18)
        Me.lfecha.TabIndex = 333
        Me.lfecha.Text = "10/12/2008"
        Me.lfecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Gainsboro
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(440, 41)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 18)
        Me.Label18.TabIndex = 330
        Me.Label18.Text = "Extra"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(193, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 18)
        Me.Label21.TabIndex = 334
        Me.Label21.Text = "Vencimiento"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltel
        '
        Me.lbltel.BackColor = System.Drawing.Color.Gray
        Me.lbltel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltel.ForeColor = System.Drawing.Color.White
        Me.lbltel.Location = New System.Drawing.Point(94, 117)
        Me.lbltel.Name = "lbltel"
        Me.lbltel.Size = New System.Drawing.Size(282, 18)
        Me.lbltel.TabIndex = 329
        Me.lbltel.Text = "Contado"
        Me.lbltel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvence
        '
        Me.lvence.BackColor = System.Drawing.Color.Gray
        Me.lvence.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvence.ForeColor = System.Drawing.Color.White
        Me.lvence.Location = New System.Drawing.Point(271, 22)
        Me.lvence.Name = "lvence"
        Me.lvence.Size = New System.Drawing.Size(84, 18)
        Me.lvence.TabIndex = 335
        Me.lvence.Text = "10/12/2008"
        Me.lvence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Gainsboro
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(0, 117)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(93, 18)
        Me.Label25.TabIndex = 328
        Me.Label25.Text = "Teléfono"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Gainsboro
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(616, 41)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(204, 19)
        Me.Label30.TabIndex = 344
        Me.Label30.Text = "Condición"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldir
        '
        Me.lbldir.BackColor = System.Drawing.Color.Gray
        Me.lbldir.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldir.ForeColor = System.Drawing.Color.White
        Me.lbldir.Location = New System.Drawing.Point(94, 98)
        Me.lbldir.Name = "lbldir"
        Me.lbldir.Size = New System.Drawing.Size(726, 18)
        Me.lbldir.TabIndex = 327
        Me.lbldir.Text = "Contado"
        Me.lbldir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Gainsboro
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(0, 98)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(93, 18)
        Me.Label32.TabIndex = 326
        Me.Label32.Text = "Dirección"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Gainsboro
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(361, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 18)
        Me.Label38.TabIndex = 336
        Me.Label38.Text = "Hora"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Gray
        Me.lblidcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.Color.White
        Me.lblidcliente.Location = New System.Drawing.Point(94, 60)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(56, 18)
        Me.lblidcliente.TabIndex = 320
        Me.lblidcliente.Text = "0"
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lhora
        '
        Me.lhora.BackColor = System.Drawing.Color.Gray
        Me.lhora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lhora.ForeColor = System.Drawing.Color.White
        Me.lhora.Location = New System.Drawing.Point(407, 22)
        Me.lhora.Name = "lhora"
        Me.lhora.Size = New System.Drawing.Size(61, 18)
        Me.lhora.TabIndex = 337
        Me.lhora.Text = "08:00:00"
        Me.lhora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Gainsboro
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(0, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(93, 18)
        Me.Label40.TabIndex = 317
        Me.Label40.Text = "Cliente ID"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcondicion
        '
        Me.lcondicion.BackColor = System.Drawing.Color.Gainsboro
        Me.lcondicion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcondicion.ForeColor = System.Drawing.Color.Maroon
        Me.lcondicion.Location = New System.Drawing.Point(617, 60)
        Me.lcondicion.Name = "lcondicion"
        Me.lcondicion.Size = New System.Drawing.Size(203, 18)
        Me.lcondicion.TabIndex = 322
        Me.lcondicion.Text = "Contado"
        Me.lcondicion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliente
        '
        Me.lblcliente.BackColor = System.Drawing.Color.Gray
        Me.lblcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliente.ForeColor = System.Drawing.Color.White
        Me.lblcliente.Location = New System.Drawing.Point(94, 79)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(604, 18)
        Me.lblcliente.TabIndex = 319
        Me.lblcliente.Text = "Contado"
        Me.lblcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Gainsboro
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(0, 79)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(93, 18)
        Me.Label42.TabIndex = 318
        Me.Label42.Text = "Nombre Cliente"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbucleserial
        '
        Me.lblbucleserial.BackColor = System.Drawing.Color.Red
        Me.lblbucleserial.Location = New System.Drawing.Point(727, 79)
        Me.lblbucleserial.Name = "lblbucleserial"
        Me.lblbucleserial.Size = New System.Drawing.Size(18, 21)
        Me.lblbucleserial.TabIndex = 72
        Me.lblbucleserial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblbucleserial.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label33.Location = New System.Drawing.Point(467, 138)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 21)
        Me.Label33.TabIndex = 59
        Me.Label33.Text = "Bultos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Location = New System.Drawing.Point(656, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 21)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "V. ID:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 179)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(819, 172)
        Me.db1.TabIndex = 62
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(830, 448)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Devoluciones (Notas de Credito)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.TblTop, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.TabControl2, 0, 1)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 3
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(824, 442)
        Me.TableLayoutPanel15.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel7.Controls.Add(Me.LblPgoNC, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label71, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LinkLabel2, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lblserv1, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label37, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label80, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldesprotot1, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label86, 5, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label87, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LblSubTotalNCD, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label84, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.lbldesc1, 3, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 386)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(818, 53)
        Me.TableLayoutPanel7.TabIndex = 135
        '
        'LblPgoNC
        '
        Me.LblPgoNC.BackColor = System.Drawing.Color.Transparent
        Me.LblPgoNC.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPgoNC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPgoNC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPgoNC.ForeColor = System.Drawing.Color.Maroon
        Me.LblPgoNC.Location = New System.Drawing.Point(3, 26)
        Me.LblPgoNC.Name = "LblPgoNC"
        Me.LblPgoNC.Size = New System.Drawing.Size(130, 27)
        Me.LblPgoNC.TabIndex = 325
        Me.LblPgoNC.Text = "No Definido"
        Me.LblPgoNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Maroon
        Me.Label71.Location = New System.Drawing.Point(3, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(130, 26)
        Me.Label71.TabIndex = 324
        Me.Label71.Text = "Moneda"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Gainsboro
        Me.LinkLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(275, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 26)
        Me.LinkLabel2.TabIndex = 47
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Sub Total"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserv1
        '
        Me.lblserv1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblserv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblserv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserv1.ForeColor = System.Drawing.Color.Navy
        Me.lblserv1.Location = New System.Drawing.Point(547, 26)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Size = New System.Drawing.Size(130, 27)
        Me.lblserv1.TabIndex = 36
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Gainsboro
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(139, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(130, 26)
        Me.Label37.TabIndex = 131
        Me.Label37.Text = "Desc. x Uni"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Gainsboro
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(547, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(130, 26)
        Me.Label80.TabIndex = 35
        Me.Label80.Text = "Recargos"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbldesprotot1
        '
        Me.lbldesprotot1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldesprotot1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesprotot1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesprotot1.ForeColor = System.Drawing.Color.Navy
        Me.lbldesprotot1.Location = New System.Drawing.Point(139, 26)
        Me.lbldesprotot1.Name = "lbldesprotot1"
        Me.lbldesprotot1.Size = New System.Drawing.Size(130, 27)
        Me.lbldesprotot1.TabIndex = 130
        Me.lbldesprotot1.Text = "0"
        Me.lbldesprotot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.Gainsboro
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Navy
        Me.Label86.Location = New System.Drawing.Point(683, 26)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(132, 27)
        Me.Label86.TabIndex = 28
        Me.Label86.Text = "0"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Gainsboro
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(683, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(132, 26)
        Me.Label87.TabIndex = 27
        Me.Label87.Text = "Total Iva"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblSubTotalNCD
        '
        Me.LblSubTotalNCD.BackColor = System.Drawing.Color.Gainsboro
        Me.LblSubTotalNCD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSubTotalNCD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTotalNCD.ForeColor = System.Drawing.Color.Navy
        Me.LblSubTotalNCD.Location = New System.Drawing.Point(275, 26)
        Me.LblSubTotalNCD.Name = "LblSubTotalNCD"
        Me.LblSubTotalNCD.Size = New System.Drawing.Size(130, 27)
        Me.LblSubTotalNCD.TabIndex = 30
        Me.LblSubTotalNCD.Text = "0"
        Me.LblSubTotalNCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Gainsboro
        Me.Label84.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(411, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(130, 26)
        Me.Label84.TabIndex = 31
        Me.Label84.Text = "Descuentos"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbldesc1
        '
        Me.lbldesc1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldesc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc1.ForeColor = System.Drawing.Color.Navy
        Me.lbldesc1.Location = New System.Drawing.Point(411, 26)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Size = New System.Drawing.Size(130, 27)
        Me.lbldesc1.TabIndex = 32
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TblTop
        '
        Me.TblTop.BackColor = System.Drawing.Color.DimGray
        Me.TblTop.ColumnCount = 2
        Me.TblTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblTop.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 714.0!))
        Me.TblTop.Controls.Add(Me.Panel3, 1, 1)
        Me.TblTop.Controls.Add(Me.Panel6, 1, 0)
        Me.TblTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblTop.Location = New System.Drawing.Point(3, 3)
        Me.TblTop.Name = "TblTop"
        Me.TblTop.RowCount = 2
        Me.TblTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TblTop.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TblTop.Size = New System.Drawing.Size(818, 104)
        Me.TblTop.TabIndex = 136
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LblTotalNotaDiv)
        Me.Panel3.Controls.Add(Me.btnAplicar)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(107, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(708, 40)
        Me.Panel3.TabIndex = 0
        '
        'LblTotalNotaDiv
        '
        Me.LblTotalNotaDiv.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalNotaDiv.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalNotaDiv.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LblTotalNotaDiv.Location = New System.Drawing.Point(258, 5)
        Me.LblTotalNotaDiv.Name = "LblTotalNotaDiv"
        Me.LblTotalNotaDiv.Size = New System.Drawing.Size(189, 29)
        Me.LblTotalNotaDiv.TabIndex = 216
        Me.LblTotalNotaDiv.Text = "0"
        Me.LblTotalNotaDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAplicar
        '
        Me.btnAplicar.AutoSize = True
        Me.btnAplicar.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAplicar.Enabled = False
        Me.btnAplicar.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.Image = My.Resources.Resources.accept
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicar.Location = New System.Drawing.Point(453, 0)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(255, 40)
        Me.btnAplicar.TabIndex = 0
        Me.btnAplicar.Text = "Procesar Devolución"
        Me.btnAplicar.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(249, 29)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Nota de Credito por "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblMOnedaFavorSaldo)
        Me.Panel6.Controls.Add(Me.Label44)
        Me.Panel6.Controls.Add(Me.CmbPayDestino)
        Me.Panel6.Controls.Add(Me.Label45)
        Me.Panel6.Controls.Add(Me.cmbcontrol)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(107, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(708, 52)
        Me.Panel6.TabIndex = 1
        '
        'lblMOnedaFavorSaldo
        '
        Me.lblMOnedaFavorSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMOnedaFavorSaldo.ForeColor = System.Drawing.Color.Navy
        Me.lblMOnedaFavorSaldo.Location = New System.Drawing.Point(690, 0)
        Me.lblMOnedaFavorSaldo.Name = "lblMOnedaFavorSaldo"
        Me.lblMOnedaFavorSaldo.Size = New System.Drawing.Size(15, 18)
        Me.lblMOnedaFavorSaldo.TabIndex = 326
        Me.lblMOnedaFavorSaldo.Text = "0"
        Me.lblMOnedaFavorSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMOnedaFavorSaldo.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label44.Location = New System.Drawing.Point(211, -1)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(222, 19)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Número de control Forma Libre"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayDestino
        '
        Me.CmbPayDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayDestino.Enabled = False
        Me.CmbPayDestino.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CmbPayDestino.FormattingEnabled = True
        Me.CmbPayDestino.Location = New System.Drawing.Point(452, 21)
        Me.CmbPayDestino.MaxLength = 12
        Me.CmbPayDestino.Name = "CmbPayDestino"
        Me.CmbPayDestino.Size = New System.Drawing.Size(256, 29)
        Me.CmbPayDestino.TabIndex = 325
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label45.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label45.Location = New System.Drawing.Point(449, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(196, 19)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Devolución del Pago Previo"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Enabled = False
        Me.cmbcontrol.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbcontrol.FormattingEnabled = True
        Me.cmbcontrol.Location = New System.Drawing.Point(215, 21)
        Me.cmbcontrol.MaxLength = 12
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.Size = New System.Drawing.Size(218, 29)
        Me.cmbcontrol.TabIndex = 31
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 113)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(818, 267)
        Me.TabControl2.TabIndex = 137
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Db2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(810, 237)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Items en Devolución"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Db2
        '
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db2.GridColor = System.Drawing.Color.LightGray
        Me.Db2.Location = New System.Drawing.Point(3, 3)
        Me.Db2.MultiSelect = False
        Me.Db2.Name = "Db2"
        Me.Db2.ReadOnly = True
        Me.Db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db2.Size = New System.Drawing.Size(804, 231)
        Me.Db2.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TblPagos)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(810, 237)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Medios de Pago en Devolución"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TblPagos
        '
        Me.TblPagos.BackColor = System.Drawing.Color.DimGray
        Me.TblPagos.ColumnCount = 1
        Me.TblPagos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblPagos.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TblPagos.Controls.Add(Me.DbPagos, 0, 1)
        Me.TblPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblPagos.Location = New System.Drawing.Point(3, 3)
        Me.TblPagos.Name = "TblPagos"
        Me.TblPagos.RowCount = 2
        Me.TblPagos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TblPagos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblPagos.Size = New System.Drawing.Size(804, 231)
        Me.TblPagos.TabIndex = 137
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Btndeletepay, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel11, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtnAddMedios, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(798, 52)
        Me.TableLayoutPanel2.TabIndex = 209
        '
        'Btndeletepay
        '
        Me.Btndeletepay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btndeletepay.Enabled = False
        Me.Btndeletepay.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.Btndeletepay.ForeColor = System.Drawing.Color.Black
        Me.Btndeletepay.Image = My.Resources.Resources.delete1
        Me.Btndeletepay.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndeletepay.Location = New System.Drawing.Point(175, 3)
        Me.Btndeletepay.Name = "Btndeletepay"
        Me.Btndeletepay.Size = New System.Drawing.Size(41, 46)
        Me.Btndeletepay.TabIndex = 203
        Me.Btndeletepay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btndeletepay.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 186.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl2, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LblPagadoE, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LblFaltaE, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.LblPagadoEDIV, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LblFaltaEDIV, 2, 1)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(222, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(573, 46)
        Me.TableLayoutPanel11.TabIndex = 199
        '
        'Lbl2
        '
        Me.Lbl2.BackColor = System.Drawing.Color.Silver
        Me.Lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl2.Location = New System.Drawing.Point(3, 0)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(222, 23)
        Me.Lbl2.TabIndex = 240
        Me.Lbl2.Text = "Total medios"
        Me.Lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(222, 23)
        Me.Label9.TabIndex = 189
        Me.Label9.Text = "Falta"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPagadoE
        '
        Me.LblPagadoE.BackColor = System.Drawing.Color.Silver
        Me.LblPagadoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoE.Location = New System.Drawing.Point(231, 0)
        Me.LblPagadoE.Name = "LblPagadoE"
        Me.LblPagadoE.Size = New System.Drawing.Size(180, 23)
        Me.LblPagadoE.TabIndex = 241
        Me.LblPagadoE.Text = "Bs. 0"
        Me.LblPagadoE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaltaE
        '
        Me.LblFaltaE.BackColor = System.Drawing.Color.LightGray
        Me.LblFaltaE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaE.Location = New System.Drawing.Point(231, 23)
        Me.LblFaltaE.Name = "LblFaltaE"
        Me.LblFaltaE.Size = New System.Drawing.Size(180, 23)
        Me.LblFaltaE.TabIndex = 0
        Me.LblFaltaE.Text = "Bs. 0"
        Me.LblFaltaE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.BackColor = System.Drawing.Color.Silver
        Me.LblPagadoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoEDIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoEDIV.Location = New System.Drawing.Point(417, 0)
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        Me.LblPagadoEDIV.Size = New System.Drawing.Size(153, 23)
        Me.LblPagadoEDIV.TabIndex = 240
        Me.LblPagadoEDIV.Text = "USD$ 0"
        Me.LblPagadoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.BackColor = System.Drawing.Color.LightGray
        Me.LblFaltaEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaEDIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaEDIV.Location = New System.Drawing.Point(417, 23)
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        Me.LblFaltaEDIV.Size = New System.Drawing.Size(153, 23)
        Me.LblFaltaEDIV.TabIndex = 190
        Me.LblFaltaEDIV.Text = "USD$ 0"
        Me.LblFaltaEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnAddMedios
        '
        Me.BtnAddMedios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAddMedios.Enabled = False
        Me.BtnAddMedios.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAddMedios.ForeColor = System.Drawing.Color.Black
        Me.BtnAddMedios.Image = My.Resources.Resources.add
        Me.BtnAddMedios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAddMedios.Location = New System.Drawing.Point(3, 3)
        Me.BtnAddMedios.Name = "BtnAddMedios"
        Me.BtnAddMedios.Size = New System.Drawing.Size(166, 46)
        Me.BtnAddMedios.TabIndex = 188
        Me.BtnAddMedios.Text = "Incluir Pago"
        Me.BtnAddMedios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddMedios.UseVisualStyleBackColor = True
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.Location = New System.Drawing.Point(3, 61)
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.Size = New System.Drawing.Size(798, 167)
        Me.DbPagos.TabIndex = 197
        '
        'LblTotalNota
        '
        Me.LblTotalNota.AutoSize = True
        Me.LblTotalNota.BackColor = System.Drawing.Color.Transparent
        Me.LblTotalNota.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalNota.ForeColor = System.Drawing.Color.Black
        Me.LblTotalNota.Location = New System.Drawing.Point(94, 52)
        Me.LblTotalNota.Name = "LblTotalNota"
        Me.LblTotalNota.Size = New System.Drawing.Size(23, 25)
        Me.LblTotalNota.TabIndex = 0
        Me.LblTotalNota.Text = "0"
        Me.LblTotalNota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Plock
        '
        Me.Plock.BackgroundImage = CType(resources.GetObject("Plock.BackgroundImage"), System.Drawing.Image)
        Me.Plock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Location = New System.Drawing.Point(761, 379)
        Me.Plock.Name = "Plock"
        Me.Plock.Size = New System.Drawing.Size(46, 46)
        Me.Plock.TabIndex = 68
        Me.Plock.Visible = False
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbllinka.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.ForeColor = System.Drawing.Color.DimGray
        Me.lbllinka.Location = New System.Drawing.Point(0, 4)
        Me.lbllinka.Name = "lbllinka"
        Me.lbllinka.Size = New System.Drawing.Size(46, 42)
        Me.lbllinka.TabIndex = 0
        Me.lbllinka.Text = "Espere mientras se Imprime la Factura...."
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlallncd, Me.btndevol, Me.tlncadjust, Me.ToolStripSeparator6, Me.tlfacturar, Me.tlsepara1, Me.tlprint, Me.ToolStripSeparator7, Me.tlexport, Me.ToolStripButton7, Me.tlstatus, Me.ToolStripSeparator8, Me.lblfilla, Me.ToolStripSeparator5, Me.TlSeePayWay, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(838, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 213
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlallncd
        '
        Me.tlallncd.Image = My.Resources.Resources.ncdtodos
        Me.tlallncd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlallncd.Name = "tlallncd"
        Me.tlallncd.Size = New System.Drawing.Size(36, 36)
        Me.tlallncd.ToolTipText = "Devolver Todos los Productos"
        '
        'btndevol
        '
        Me.btndevol.Enabled = False
        Me.btndevol.Image = My.Resources.Resources.ncdmenos
        Me.btndevol.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevol.Name = "btndevol"
        Me.btndevol.Size = New System.Drawing.Size(36, 36)
        Me.btndevol.ToolTipText = "Devolver Selección"
        '
        'tlncadjust
        '
        Me.tlncadjust.Image = My.Resources.Resources.ndebito
        Me.tlncadjust.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlncadjust.Name = "tlncadjust"
        Me.tlncadjust.Size = New System.Drawing.Size(36, 36)
        Me.tlncadjust.ToolTipText = "Devolución por Ajuste de Monto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlfacturar
        '
        Me.tlfacturar.Image = My.Resources.Resources.printer
        Me.tlfacturar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfacturar.Name = "tlfacturar"
        Me.tlfacturar.Size = New System.Drawing.Size(85, 36)
        Me.tlfacturar.Text = "Facturar"
        Me.tlfacturar.ToolTipText = "Facturar una Nota de Entrega"
        Me.tlfacturar.Visible = False
        '
        'tlsepara1
        '
        Me.tlsepara1.Name = "tlsepara1"
        Me.tlsepara1.Size = New System.Drawing.Size(6, 39)
        Me.tlsepara1.Visible = False
        '
        'tlprint
        '
        Me.tlprint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReimprimeDocumentoActualToolStripMenuItem})
        Me.tlprint.Image = My.Resources.Resources.printer_empty
        Me.tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(94, 36)
        Me.tlprint.Text = "Imprimir"
        Me.tlprint.ToolTipText = "Opciones de Impresión"
        '
        'ReimprimeDocumentoActualToolStripMenuItem
        '
        Me.ReimprimeDocumentoActualToolStripMenuItem.Name = "ReimprimeDocumentoActualToolStripMenuItem"
        Me.ReimprimeDocumentoActualToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ReimprimeDocumentoActualToolStripMenuItem.Text = "Documento actual"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'tlexport
        '
        Me.tlexport.Image = My.Resources.Resources.arrow_switch
        Me.tlexport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexport.Name = "tlexport"
        Me.tlexport.Size = New System.Drawing.Size(36, 36)
        Me.tlexport.ToolTipText = "Exportar Contenido de Documento"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Enviar Documento"
        '
        'tlstatus
        '
        Me.tlstatus.Image = My.Resources.Resources.table_row_insert
        Me.tlstatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstatus.Name = "tlstatus"
        Me.tlstatus.Size = New System.Drawing.Size(36, 36)
        Me.tlstatus.ToolTipText = "Consultar Estatus de Documento"
        Me.tlstatus.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'lblfilla
        '
        Me.lblfilla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfilla.ForeColor = System.Drawing.Color.DarkGray
        Me.lblfilla.Name = "lblfilla"
        Me.lblfilla.Size = New System.Drawing.Size(138, 36)
        Me.lblfilla.Text = "Documento Emitidos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'TlSeePayWay
        '
        Me.TlSeePayWay.Image = My.Resources.Resources.preview
        Me.TlSeePayWay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSeePayWay.Name = "TlSeePayWay"
        Me.TlSeePayWay.Size = New System.Drawing.Size(132, 36)
        Me.TlSeePayWay.Text = "Detalles del Pago"
        Me.TlSeePayWay.ToolTipText = "Ver los detalles del Pago realizado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'lblmainubica
        '
        Me.lblmainubica.AutoSize = True
        Me.lblmainubica.BackColor = System.Drawing.Color.Yellow
        Me.lblmainubica.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblmainubica.ForeColor = System.Drawing.Color.Gray
        Me.lblmainubica.Location = New System.Drawing.Point(131, 2)
        Me.lblmainubica.Name = "lblmainubica"
        Me.lblmainubica.Size = New System.Drawing.Size(13, 15)
        Me.lblmainubica.TabIndex = 393
        Me.lblmainubica.Text = "0"
        Me.lblmainubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblmainubica.Visible = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblidterceros)
        Me.Panel10.Controls.Add(Me.LblNombreTerceros)
        Me.Panel10.Controls.Add(Me.LblRifTerceros)
        Me.Panel10.Controls.Add(Me.lblTotalNotaThirds)
        Me.Panel10.Controls.Add(Me.lbla4T)
        Me.Panel10.Controls.Add(Me.lblE3T)
        Me.Panel10.Controls.Add(Me.lblE1T)
        Me.Panel10.Controls.Add(Me.lblE2T)
        Me.Panel10.Controls.Add(Me.lblaexT)
        Me.Panel10.Controls.Add(Me.lbla3T)
        Me.Panel10.Controls.Add(Me.lbla2T)
        Me.Panel10.Controls.Add(Me.lbla1T)
        Me.Panel10.Controls.Add(Me.lblotroimp)
        Me.Panel10.Controls.Add(Me.lblbultos)
        Me.Panel10.Controls.Add(Me.LblFalta)
        Me.Panel10.Controls.Add(Me.LblTotalNota)
        Me.Panel10.Controls.Add(Me.LblPagadoDev)
        Me.Panel10.Controls.Add(Me.LblPedidoE)
        Me.Panel10.Controls.Add(Me.LblNuevoFormato)
        Me.Panel10.Controls.Add(Me.lblqtydevuelto)
        Me.Panel10.Controls.Add(Me.lbligtfpromedio)
        Me.Panel10.Controls.Add(Me.lbligtf)
        Me.Panel10.Controls.Add(Me.lblmainubica)
        Me.Panel10.Controls.Add(Me.lbltasacambio1)
        Me.Panel10.Controls.Add(Me.lblvtasaCambioX)
        Me.Panel10.Controls.Add(Me.lbla1)
        Me.Panel10.Controls.Add(Me.Llabel81)
        Me.Panel10.Controls.Add(Me.LblPorser)
        Me.Panel10.Controls.Add(Me.lblPorcenDescGlogalNCD)
        Me.Panel10.Controls.Add(Me.LblCostos)
        Me.Panel10.Controls.Add(Me.lbldespro1)
        Me.Panel10.Controls.Add(Me.lbltotcosto)
        Me.Panel10.Controls.Add(Me.lbla2)
        Me.Panel10.Controls.Add(Me.lblotramone)
        Me.Panel10.Controls.Add(Me.lbla4)
        Me.Panel10.Controls.Add(Me.lbla3)
        Me.Panel10.Controls.Add(Me.lblaex)
        Me.Panel10.Controls.Add(Me.lble1)
        Me.Panel10.Controls.Add(Me.lble2)
        Me.Panel10.Controls.Add(Me.lbltotalarticulos)
        Me.Panel10.Controls.Add(Me.lble3)
        Me.Panel10.Location = New System.Drawing.Point(293, 271)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(327, 140)
        Me.Panel10.TabIndex = 215
        Me.Panel10.Visible = False
        '
        'lblidterceros
        '
        Me.lblidterceros.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblidterceros.ForeColor = System.Drawing.Color.Maroon
        Me.lblidterceros.Location = New System.Drawing.Point(277, 58)
        Me.lblidterceros.Name = "lblidterceros"
        Me.lblidterceros.Size = New System.Drawing.Size(10, 25)
        Me.lblidterceros.TabIndex = 558
        Me.lblidterceros.Text = "0"
        Me.lblidterceros.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidterceros.Visible = False
        '
        'LblNombreTerceros
        '
        Me.LblNombreTerceros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNombreTerceros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNombreTerceros.ForeColor = System.Drawing.Color.Gray
        Me.LblNombreTerceros.Location = New System.Drawing.Point(166, 62)
        Me.LblNombreTerceros.Name = "LblNombreTerceros"
        Me.LblNombreTerceros.Size = New System.Drawing.Size(15, 17)
        Me.LblNombreTerceros.TabIndex = 557
        Me.LblNombreTerceros.Visible = False
        '
        'LblRifTerceros
        '
        Me.LblRifTerceros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRifTerceros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRifTerceros.ForeColor = System.Drawing.Color.Gray
        Me.LblRifTerceros.Location = New System.Drawing.Point(145, 62)
        Me.LblRifTerceros.Name = "LblRifTerceros"
        Me.LblRifTerceros.Size = New System.Drawing.Size(15, 17)
        Me.LblRifTerceros.TabIndex = 556
        Me.LblRifTerceros.Visible = False
        '
        'lblTotalNotaThirds
        '
        Me.lblTotalNotaThirds.AutoSize = True
        Me.lblTotalNotaThirds.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalNotaThirds.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalNotaThirds.ForeColor = System.Drawing.Color.Black
        Me.lblTotalNotaThirds.Location = New System.Drawing.Point(95, 30)
        Me.lblTotalNotaThirds.Name = "lblTotalNotaThirds"
        Me.lblTotalNotaThirds.Size = New System.Drawing.Size(23, 25)
        Me.lblTotalNotaThirds.TabIndex = 414
        Me.lblTotalNotaThirds.Text = "0"
        Me.lblTotalNotaThirds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbla4T
        '
        Me.lbla4T.AutoSize = True
        Me.lbla4T.BackColor = System.Drawing.Color.Maroon
        Me.lbla4T.Location = New System.Drawing.Point(56, 39)
        Me.lbla4T.Name = "lbla4T"
        Me.lbla4T.Size = New System.Drawing.Size(13, 13)
        Me.lbla4T.TabIndex = 413
        Me.lbla4T.Text = "0"
        Me.lbla4T.Visible = False
        '
        'lblE3T
        '
        Me.lblE3T.AutoSize = True
        Me.lblE3T.BackColor = System.Drawing.Color.Yellow
        Me.lblE3T.Location = New System.Drawing.Point(41, 59)
        Me.lblE3T.Name = "lblE3T"
        Me.lblE3T.Size = New System.Drawing.Size(13, 13)
        Me.lblE3T.TabIndex = 412
        Me.lblE3T.Text = "0"
        Me.lblE3T.Visible = False
        '
        'lblE1T
        '
        Me.lblE1T.AutoSize = True
        Me.lblE1T.BackColor = System.Drawing.Color.Yellow
        Me.lblE1T.Location = New System.Drawing.Point(7, 59)
        Me.lblE1T.Name = "lblE1T"
        Me.lblE1T.Size = New System.Drawing.Size(13, 13)
        Me.lblE1T.TabIndex = 410
        Me.lblE1T.Text = "0"
        Me.lblE1T.Visible = False
        '
        'lblE2T
        '
        Me.lblE2T.AutoSize = True
        Me.lblE2T.BackColor = System.Drawing.Color.Yellow
        Me.lblE2T.Location = New System.Drawing.Point(25, 58)
        Me.lblE2T.Name = "lblE2T"
        Me.lblE2T.Size = New System.Drawing.Size(13, 13)
        Me.lblE2T.TabIndex = 411
        Me.lblE2T.Text = "0"
        Me.lblE2T.Visible = False
        '
        'lblaexT
        '
        Me.lblaexT.AutoSize = True
        Me.lblaexT.BackColor = System.Drawing.Color.Maroon
        Me.lblaexT.Location = New System.Drawing.Point(75, 39)
        Me.lblaexT.Name = "lblaexT"
        Me.lblaexT.Size = New System.Drawing.Size(13, 13)
        Me.lblaexT.TabIndex = 409
        Me.lblaexT.Text = "0"
        Me.lblaexT.Visible = False
        '
        'lbla3T
        '
        Me.lbla3T.AutoSize = True
        Me.lbla3T.BackColor = System.Drawing.Color.Maroon
        Me.lbla3T.Location = New System.Drawing.Point(41, 38)
        Me.lbla3T.Name = "lbla3T"
        Me.lbla3T.Size = New System.Drawing.Size(13, 13)
        Me.lbla3T.TabIndex = 408
        Me.lbla3T.Text = "0"
        Me.lbla3T.Visible = False
        '
        'lbla2T
        '
        Me.lbla2T.AutoSize = True
        Me.lbla2T.BackColor = System.Drawing.Color.Maroon
        Me.lbla2T.Location = New System.Drawing.Point(25, 38)
        Me.lbla2T.Name = "lbla2T"
        Me.lbla2T.Size = New System.Drawing.Size(13, 13)
        Me.lbla2T.TabIndex = 407
        Me.lbla2T.Text = "0"
        Me.lbla2T.Visible = False
        '
        'lbla1T
        '
        Me.lbla1T.AutoSize = True
        Me.lbla1T.BackColor = System.Drawing.Color.Maroon
        Me.lbla1T.Location = New System.Drawing.Point(7, 38)
        Me.lbla1T.Name = "lbla1T"
        Me.lbla1T.Size = New System.Drawing.Size(13, 13)
        Me.lbla1T.TabIndex = 406
        Me.lbla1T.Text = "0"
        Me.lbla1T.Visible = False
        '
        'lblotroimp
        '
        Me.lblotroimp.AutoSize = True
        Me.lblotroimp.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotroimp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotroimp.ForeColor = System.Drawing.Color.Navy
        Me.lblotroimp.Location = New System.Drawing.Point(308, 20)
        Me.lblotroimp.Name = "lblotroimp"
        Me.lblotroimp.Size = New System.Drawing.Size(15, 17)
        Me.lblotroimp.TabIndex = 398
        Me.lblotroimp.Text = "0"
        Me.lblotroimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotroimp.Visible = False
        '
        'lblbultos
        '
        Me.lblbultos.AutoSize = True
        Me.lblbultos.BackColor = System.Drawing.Color.Gray
        Me.lblbultos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbultos.ForeColor = System.Drawing.Color.White
        Me.lblbultos.Location = New System.Drawing.Point(174, 16)
        Me.lblbultos.Name = "lblbultos"
        Me.lblbultos.Size = New System.Drawing.Size(13, 15)
        Me.lblbultos.TabIndex = 397
        Me.lblbultos.Text = "0"
        Me.lblbultos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblbultos.Visible = False
        '
        'LblFalta
        '
        Me.LblFalta.AutoSize = True
        Me.LblFalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFalta.ForeColor = System.Drawing.Color.Navy
        Me.LblFalta.Location = New System.Drawing.Point(312, 44)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Size = New System.Drawing.Size(15, 16)
        Me.LblFalta.TabIndex = 396
        Me.LblFalta.Text = "0"
        Me.LblFalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFalta.Visible = False
        '
        'LblPagadoDev
        '
        Me.LblPagadoDev.AutoSize = True
        Me.LblPagadoDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoDev.ForeColor = System.Drawing.Color.Navy
        Me.LblPagadoDev.Location = New System.Drawing.Point(287, 20)
        Me.LblPagadoDev.Name = "LblPagadoDev"
        Me.LblPagadoDev.Size = New System.Drawing.Size(15, 16)
        Me.LblPagadoDev.TabIndex = 395
        Me.LblPagadoDev.Text = "0"
        Me.LblPagadoDev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagadoDev.Visible = False
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPedidoE.ForeColor = System.Drawing.Color.Navy
        Me.LblPedidoE.Location = New System.Drawing.Point(308, 2)
        Me.LblPedidoE.Name = "LblPedidoE"
        Me.LblPedidoE.Size = New System.Drawing.Size(16, 18)
        Me.LblPedidoE.TabIndex = 197
        Me.LblPedidoE.Text = "0"
        Me.LblPedidoE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPedidoE.Visible = False
        '
        'LblNuevoFormato
        '
        Me.LblNuevoFormato.AutoSize = True
        Me.LblNuevoFormato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNuevoFormato.ForeColor = System.Drawing.Color.Navy
        Me.LblNuevoFormato.Location = New System.Drawing.Point(256, 2)
        Me.LblNuevoFormato.Name = "LblNuevoFormato"
        Me.LblNuevoFormato.Size = New System.Drawing.Size(15, 16)
        Me.LblNuevoFormato.TabIndex = 159
        Me.LblNuevoFormato.Text = "0"
        Me.LblNuevoFormato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblNuevoFormato.Visible = False
        '
        'lblqtydevuelto
        '
        Me.lblqtydevuelto.AutoSize = True
        Me.lblqtydevuelto.BackColor = System.Drawing.Color.Red
        Me.lblqtydevuelto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqtydevuelto.ForeColor = System.Drawing.Color.Navy
        Me.lblqtydevuelto.Location = New System.Drawing.Point(150, 2)
        Me.lblqtydevuelto.Name = "lblqtydevuelto"
        Me.lblqtydevuelto.Size = New System.Drawing.Size(15, 17)
        Me.lblqtydevuelto.TabIndex = 158
        Me.lblqtydevuelto.Text = "0"
        Me.lblqtydevuelto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbligtfpromedio
        '
        Me.lbligtfpromedio.AutoSize = True
        Me.lbligtfpromedio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbligtfpromedio.ForeColor = System.Drawing.Color.Navy
        Me.lbligtfpromedio.Location = New System.Drawing.Point(157, 33)
        Me.lbligtfpromedio.Name = "lbligtfpromedio"
        Me.lbligtfpromedio.Size = New System.Drawing.Size(15, 17)
        Me.lbligtfpromedio.TabIndex = 156
        Me.lbligtfpromedio.Text = "0"
        Me.lbligtfpromedio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbligtf
        '
        Me.lbligtf.AutoSize = True
        Me.lbligtf.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbligtf.ForeColor = System.Drawing.Color.Navy
        Me.lbligtf.Location = New System.Drawing.Point(239, 4)
        Me.lbligtf.Name = "lbligtf"
        Me.lbligtf.Size = New System.Drawing.Size(15, 17)
        Me.lbligtf.TabIndex = 155
        Me.lbligtf.Text = "0"
        Me.lbligtf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltasacambio1
        '
        Me.lbltasacambio1.AutoSize = True
        Me.lbltasacambio1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltasacambio1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltasacambio1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbltasacambio1.Location = New System.Drawing.Point(229, 29)
        Me.lbltasacambio1.Name = "lbltasacambio1"
        Me.lbltasacambio1.Size = New System.Drawing.Size(25, 17)
        Me.lbltasacambio1.TabIndex = 138
        Me.lbltasacambio1.Text = "0.0"
        '
        'lblvtasaCambioX
        '
        Me.lblvtasaCambioX.AutoSize = True
        Me.lblvtasaCambioX.BackColor = System.Drawing.Color.Gainsboro
        Me.lblvtasaCambioX.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvtasaCambioX.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblvtasaCambioX.Location = New System.Drawing.Point(255, 29)
        Me.lblvtasaCambioX.Name = "lblvtasaCambioX"
        Me.lblvtasaCambioX.Size = New System.Drawing.Size(25, 17)
        Me.lblvtasaCambioX.TabIndex = 137
        Me.lblvtasaCambioX.Text = "0.0"
        '
        'lbla1
        '
        Me.lbla1.AutoSize = True
        Me.lbla1.Location = New System.Drawing.Point(3, 4)
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(13, 13)
        Me.lbla1.TabIndex = 40
        Me.lbla1.Text = "0"
        Me.lbla1.Visible = False
        '
        'Llabel81
        '
        Me.Llabel81.AutoSize = True
        Me.Llabel81.BackColor = System.Drawing.Color.Gainsboro
        Me.Llabel81.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Llabel81.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Llabel81.Location = New System.Drawing.Point(174, 43)
        Me.Llabel81.Name = "Llabel81"
        Me.Llabel81.Size = New System.Drawing.Size(25, 17)
        Me.Llabel81.TabIndex = 34
        Me.Llabel81.Text = "0.0"
        '
        'LblPorser
        '
        Me.LblPorser.AutoSize = True
        Me.LblPorser.BackColor = System.Drawing.Color.Gainsboro
        Me.LblPorser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPorser.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.LblPorser.Location = New System.Drawing.Point(277, 1)
        Me.LblPorser.Name = "LblPorser"
        Me.LblPorser.Size = New System.Drawing.Size(25, 17)
        Me.LblPorser.TabIndex = 37
        Me.LblPorser.Text = "0.0"
        '
        'lblPorcenDescGlogalNCD
        '
        Me.lblPorcenDescGlogalNCD.AutoSize = True
        Me.lblPorcenDescGlogalNCD.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPorcenDescGlogalNCD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcenDescGlogalNCD.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPorcenDescGlogalNCD.Location = New System.Drawing.Point(200, 60)
        Me.lblPorcenDescGlogalNCD.Name = "lblPorcenDescGlogalNCD"
        Me.lblPorcenDescGlogalNCD.Size = New System.Drawing.Size(25, 17)
        Me.lblPorcenDescGlogalNCD.TabIndex = 33
        Me.lblPorcenDescGlogalNCD.Text = "0.0"
        '
        'LblCostos
        '
        Me.LblCostos.AutoSize = True
        Me.LblCostos.BackColor = System.Drawing.Color.Gainsboro
        Me.LblCostos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCostos.ForeColor = System.Drawing.Color.Navy
        Me.LblCostos.Location = New System.Drawing.Point(207, 34)
        Me.LblCostos.Name = "LblCostos"
        Me.LblCostos.Size = New System.Drawing.Size(15, 17)
        Me.LblCostos.TabIndex = 39
        Me.LblCostos.Text = "0"
        Me.LblCostos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblCostos.Visible = False
        '
        'lbldespro1
        '
        Me.lbldespro1.AutoSize = True
        Me.lbldespro1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldespro1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldespro1.ForeColor = System.Drawing.Color.Red
        Me.lbldespro1.Location = New System.Drawing.Point(126, 29)
        Me.lbldespro1.Name = "lbldespro1"
        Me.lbldespro1.Size = New System.Drawing.Size(25, 17)
        Me.lbldespro1.TabIndex = 35
        Me.lbldespro1.Text = "0.0"
        '
        'lbltotcosto
        '
        Me.lbltotcosto.AutoSize = True
        Me.lbltotcosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcosto.ForeColor = System.Drawing.Color.Navy
        Me.lbltotcosto.Location = New System.Drawing.Point(97, 4)
        Me.lbltotcosto.Name = "lbltotcosto"
        Me.lbltotcosto.Size = New System.Drawing.Size(15, 16)
        Me.lbltotcosto.TabIndex = 39
        Me.lbltotcosto.Text = "0"
        Me.lbltotcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcosto.Visible = False
        '
        'lbla2
        '
        Me.lbla2.AutoSize = True
        Me.lbla2.Location = New System.Drawing.Point(16, 4)
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(13, 13)
        Me.lbla2.TabIndex = 41
        Me.lbla2.Text = "0"
        Me.lbla2.Visible = False
        '
        'lblotramone
        '
        Me.lblotramone.AutoSize = True
        Me.lblotramone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotramone.ForeColor = System.Drawing.Color.Green
        Me.lblotramone.Location = New System.Drawing.Point(134, 46)
        Me.lblotramone.Name = "lblotramone"
        Me.lblotramone.Size = New System.Drawing.Size(15, 16)
        Me.lblotramone.TabIndex = 60
        Me.lblotramone.Text = "0"
        Me.lblotramone.Visible = False
        '
        'lbla4
        '
        Me.lbla4.AutoSize = True
        Me.lbla4.Location = New System.Drawing.Point(67, 0)
        Me.lbla4.Name = "lbla4"
        Me.lbla4.Size = New System.Drawing.Size(13, 13)
        Me.lbla4.TabIndex = 132
        Me.lbla4.Text = "0"
        Me.lbla4.Visible = False
        '
        'lbla3
        '
        Me.lbla3.AutoSize = True
        Me.lbla3.Location = New System.Drawing.Point(35, 4)
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(13, 13)
        Me.lbla3.TabIndex = 42
        Me.lbla3.Text = "0"
        Me.lbla3.Visible = False
        '
        'lblaex
        '
        Me.lblaex.AutoSize = True
        Me.lblaex.Location = New System.Drawing.Point(58, 4)
        Me.lblaex.Name = "lblaex"
        Me.lblaex.Size = New System.Drawing.Size(13, 13)
        Me.lblaex.TabIndex = 43
        Me.lblaex.Text = "0"
        Me.lblaex.Visible = False
        '
        'lble1
        '
        Me.lble1.AutoSize = True
        Me.lble1.Location = New System.Drawing.Point(7, 20)
        Me.lble1.Name = "lble1"
        Me.lble1.Size = New System.Drawing.Size(13, 13)
        Me.lble1.TabIndex = 44
        Me.lble1.Text = "0"
        Me.lble1.Visible = False
        '
        'lble2
        '
        Me.lble2.AutoSize = True
        Me.lble2.Location = New System.Drawing.Point(26, 20)
        Me.lble2.Name = "lble2"
        Me.lble2.Size = New System.Drawing.Size(13, 13)
        Me.lble2.TabIndex = 45
        Me.lble2.Text = "0"
        Me.lble2.Visible = False
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.AutoSize = True
        Me.lbltotalarticulos.Location = New System.Drawing.Point(201, 16)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(13, 13)
        Me.lbltotalarticulos.TabIndex = 49
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.Visible = False
        '
        'lble3
        '
        Me.lble3.AutoSize = True
        Me.lble3.Location = New System.Drawing.Point(45, 20)
        Me.lble3.Name = "lble3"
        Me.lble3.Size = New System.Drawing.Size(13, 13)
        Me.lble3.TabIndex = 46
        Me.lble3.Text = "0"
        Me.lble3.Visible = False
        '
        'Emisiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 541)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Emisiones"
        Me.Text = "Emisiones"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TblTop.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TblPagos.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Plock.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoPagoPedido))
        Me.tbl1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTotalMainDiv = New System.Windows.Forms.Label()
        Me.LblTotalMain = New System.Windows.Forms.Label()
        Me.Tbl5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblExplica = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcant = New System.Windows.Forms.Label()
        Me.lblPrecioFin = New System.Windows.Forms.Label()
        Me.lbltipe1 = New System.Windows.Forms.Label()
        Me.lblDefineQty = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.lblTipoPlace = New System.Windows.Forms.Label()
        Me.lblNroPlace = New System.Windows.Forms.Label()
        Me.DbItems = New System.Windows.Forms.DataGridView()
        Me.TblMainAll = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlWelcome = New System.Windows.Forms.Panel()
        Me.TlMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDesign = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblmidesc = New System.Windows.Forms.Label()
        Me.lblmiserv = New System.Windows.Forms.Label()
        Me.LblDesc1 = New System.Windows.Forms.Label()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.lblporser = New System.Windows.Forms.Label()
        Me.Lblprd = New System.Windows.Forms.Label()
        Me.LblContribuyente = New System.Windows.Forms.Label()
        Me.LblIdentifica = New System.Windows.Forms.Label()
        Me.LblJuridico = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblPagadoDev = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblIgtf = New System.Windows.Forms.Label()
        Me.lblTotalVenta = New System.Windows.Forms.Label()
        Me.lblPedido = New System.Windows.Forms.Label()
        Me.lblLimitarPrecio = New System.Windows.Forms.Label()
        Me.lblcolores = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lbllatalla = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lbltallas = New System.Windows.Forms.Label()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lblcom_prod = New System.Windows.Forms.Label()
        Me.cmbEmpaque = New System.Windows.Forms.Label()
        Me.lblutcode = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.txtprecio = New System.Windows.Forms.Label()
        Me.lblcostos = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblfind9 = New System.Windows.Forms.Label()
        Me.lblfind8 = New System.Windows.Forms.Label()
        Me.lblseriales = New System.Windows.Forms.Label()
        Me.lblden = New System.Windows.Forms.Label()
        Me.lblexiste = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.lblsubdep = New System.Windows.Forms.Label()
        Me.lblextrax = New System.Windows.Forms.Label()
        Me.lblGarantia = New System.Windows.Forms.Label()
        Me.lbldepartament = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCodeSelect = New System.Windows.Forms.Label()
        Me.lblOopciones = New System.Windows.Forms.Label()
        Me.lblruta = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.lblcontorno = New System.Windows.Forms.Label()
        Me.lbldepartamento = New System.Windows.Forms.Label()
        Me.lblTotalArticulos = New System.Windows.Forms.Label()
        Me.LblLock = New System.Windows.Forms.Label()
        Me.LblvendeSinEx = New System.Windows.Forms.Label()
        Me.lblespecie = New System.Windows.Forms.Label()
        Me.lblgrados = New System.Windows.Forms.Label()
        Me.lbllitros = New System.Windows.Forms.Label()
        Me.ct1 = New System.Windows.Forms.Label()
        Me.ct3 = New System.Windows.Forms.Label()
        Me.ct2 = New System.Windows.Forms.Label()
        Me.LblFindCosto = New System.Windows.Forms.Label()
        Me.lblOtroCambia = New System.Windows.Forms.Label()
        Me.Lbldcto_prod = New System.Windows.Forms.Label()
        Me.lblFindCmd = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblfindexiste = New System.Windows.Forms.Label()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.LblIvaTipo = New System.Windows.Forms.Label()
        Me.LblPrecioPseudo = New System.Windows.Forms.Label()
        Me.LblPseudo = New System.Windows.Forms.Label()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.Dbx = New System.Windows.Forms.DataGridView()
        Me.LblIdCl = New System.Windows.Forms.Label()
        Me.LblEmailCL = New System.Windows.Forms.Label()
        Me.LblTelCL = New System.Windows.Forms.Label()
        Me.LblDirCL = New System.Windows.Forms.Label()
        Me.LblRifCL = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TblCustomers = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.TlNUmPad = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnJ = New System.Windows.Forms.Button()
        Me.BtnP = New System.Windows.Forms.Button()
        Me.BtnG = New System.Windows.Forms.Button()
        Me.BtnE = New System.Windows.Forms.Button()
        Me.BtnV = New System.Windows.Forms.Button()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.nbtn7 = New System.Windows.Forms.Button()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblComantario = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblBUsqueda = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSearchProducts = New System.Windows.Forms.TextBox()
        Me.DbBuscar = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TbPay = New System.Windows.Forms.TableLayoutPanel()
        Me.TblPagos = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblPagadoE = New System.Windows.Forms.Label()
        Me.LblFaltaE = New System.Windows.Forms.Label()
        Me.LblPagadoEDIV = New System.Windows.Forms.Label()
        Me.LblFaltaEDIV = New System.Windows.Forms.Label()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPayfinalDiv = New System.Windows.Forms.Label()
        Me.lblPayFinal = New System.Windows.Forms.Label()
        Me.lblManda = New System.Windows.Forms.Label()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblResoluc = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TableAllP = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblMesname = New System.Windows.Forms.Label()
        Me.lblTasaCool = New System.Windows.Forms.Label()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblDescartar = New System.Windows.Forms.Label()
        Me.lblPagar = New System.Windows.Forms.Label()
        Me.lblBusqueda = New System.Windows.Forms.Label()
        Me.lblCountIn = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblCuentaNumero = New System.Windows.Forms.Label()
        Me.Pb1 = New System.Windows.Forms.PictureBox()
        Me.PbStar = New System.Windows.Forms.PictureBox()
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.pbsublime = New System.Windows.Forms.PictureBox()
        Me.BtnCrearNUevo = New System.Windows.Forms.Button()
        Me.BtnBUscar = New System.Windows.Forms.Button()
        Me.TlAdd = New System.Windows.Forms.Button()
        Me.pbImage1 = New System.Windows.Forms.PictureBox()
        Me.TlMenos = New System.Windows.Forms.Button()
        Me.tlMas = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.BtnActivateKeyboard = New System.Windows.Forms.Button()
        Me.BtnAddMedios = New System.Windows.Forms.Button()
        Me.BtnFacturar = New System.Windows.Forms.Button()
        Me.btnBanc2 = New System.Windows.Forms.Button()
        Me.lblidDisc = New System.Windows.Forms.Label()
        Me.tbl1.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Tbl5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.DbItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblMainAll.SuspendLayout()
        Me.PnlWelcome.SuspendLayout()
        Me.TlMain.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dbx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TblCustomers.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TlNUmPad.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.tblBUsqueda.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.DbBuscar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TbPay.SuspendLayout()
        Me.TblPagos.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableAllP.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbStar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Plock.SuspendLayout()
        CType(Me.pbsublime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbl1
        '
        Me.tbl1.ColumnCount = 1
        Me.tbl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl1.Controls.Add(Me.TableLayoutPanel15, 0, 2)
        Me.tbl1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.tbl1.Controls.Add(Me.Tbl5, 0, 0)
        Me.tbl1.Controls.Add(Me.DbItems, 0, 1)
        Me.tbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbl1.Location = New System.Drawing.Point(51, 3)
        Me.tbl1.Name = "tbl1"
        Me.tbl1.RowCount = 4
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tbl1.Size = New System.Drawing.Size(861, 444)
        Me.tbl1.TabIndex = 0
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 189.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.lblCliente, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 324)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(855, 47)
        Me.TableLayoutPanel15.TabIndex = 13
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCliente.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblCliente.Location = New System.Drawing.Point(192, 0)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(660, 47)
        Me.lblCliente.TabIndex = 402
        Me.lblCliente.Text = "Sin Cliente Determinado"
        Me.lblCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 47)
        Me.Label4.TabIndex = 403
        Me.Label4.Text = "Cliente"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.52562!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.49146!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.49146!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.49146!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblTotalMainDiv, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LblTotalMain, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 377)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(855, 64)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 64)
        Me.Label2.TabIndex = 403
        Me.Label2.Text = "A Pagar"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalMainDiv
        '
        Me.lblTotalMainDiv.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.SetColumnSpan(Me.lblTotalMainDiv, 2)
        Me.lblTotalMainDiv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTotalMainDiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalMainDiv.Font = New System.Drawing.Font("Segoe UI", 22.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalMainDiv.ForeColor = System.Drawing.Color.Navy
        Me.lblTotalMainDiv.Location = New System.Drawing.Point(191, 0)
        Me.lblTotalMainDiv.Name = "lblTotalMainDiv"
        Me.lblTotalMainDiv.Size = New System.Drawing.Size(320, 64)
        Me.lblTotalMainDiv.TabIndex = 229
        Me.lblTotalMainDiv.Text = "0"
        Me.lblTotalMainDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTotalMain
        '
        Me.LblTotalMain.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.SetColumnSpan(Me.LblTotalMain, 2)
        Me.LblTotalMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTotalMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTotalMain.Font = New System.Drawing.Font("Segoe UI", 22.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalMain.ForeColor = System.Drawing.Color.Maroon
        Me.LblTotalMain.Location = New System.Drawing.Point(517, 0)
        Me.LblTotalMain.Name = "LblTotalMain"
        Me.LblTotalMain.Size = New System.Drawing.Size(335, 64)
        Me.LblTotalMain.TabIndex = 227
        Me.LblTotalMain.Text = "0"
        Me.LblTotalMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tbl5
        '
        Me.Tbl5.ColumnCount = 5
        Me.Tbl5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.01142!))
        Me.Tbl5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.01142!))
        Me.Tbl5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.1256!))
        Me.Tbl5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.84014!))
        Me.Tbl5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.01142!))
        Me.Tbl5.Controls.Add(Me.TlAdd, 3, 2)
        Me.Tbl5.Controls.Add(Me.pbImage1, 0, 1)
        Me.Tbl5.Controls.Add(Me.lblExplica, 1, 1)
        Me.Tbl5.Controls.Add(Me.TableLayoutPanel6, 1, 3)
        Me.Tbl5.Controls.Add(Me.lblPrecioFin, 1, 2)
        Me.Tbl5.Controls.Add(Me.lbltipe1, 0, 0)
        Me.Tbl5.Controls.Add(Me.lblDefineQty, 1, 0)
        Me.Tbl5.Controls.Add(Me.TxtSearch, 2, 0)
        Me.Tbl5.Controls.Add(Me.lblTipoPlace, 3, 0)
        Me.Tbl5.Controls.Add(Me.lblNroPlace, 4, 0)
        Me.Tbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tbl5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tbl5.Location = New System.Drawing.Point(3, 3)
        Me.Tbl5.Name = "Tbl5"
        Me.Tbl5.RowCount = 4
        Me.Tbl5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.Tbl5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.35821!))
        Me.Tbl5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 41.11111!))
        Me.Tbl5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.55556!))
        Me.Tbl5.Size = New System.Drawing.Size(855, 218)
        Me.Tbl5.TabIndex = 12
        '
        'lblExplica
        '
        Me.lblExplica.AutoSize = True
        Me.Tbl5.SetColumnSpan(Me.lblExplica, 4)
        Me.lblExplica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExplica.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblExplica.ForeColor = System.Drawing.Color.Navy
        Me.lblExplica.Location = New System.Drawing.Point(174, 38)
        Me.lblExplica.Name = "lblExplica"
        Me.lblExplica.Size = New System.Drawing.Size(678, 51)
        Me.lblExplica.TabIndex = 3
        Me.lblExplica.Text = "Coloque el producto en el Lectór de Códigos de barra"
        Me.lblExplica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.Tbl5.SetColumnSpan(Me.TableLayoutPanel6, 2)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.642248!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.65766!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.09009!))
        Me.TableLayoutPanel6.Controls.Add(Me.TlMenos, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtcant, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.tlMas, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(174, 165)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(337, 50)
        Me.TableLayoutPanel6.TabIndex = 9
        '
        'txtcant
        '
        Me.txtcant.AutoSize = True
        Me.txtcant.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtcant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 22.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtcant.Location = New System.Drawing.Point(89, 0)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(153, 50)
        Me.txtcant.TabIndex = 6
        Me.txtcant.Text = "1"
        Me.txtcant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrecioFin
        '
        Me.lblPrecioFin.AutoSize = True
        Me.Tbl5.SetColumnSpan(Me.lblPrecioFin, 2)
        Me.lblPrecioFin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrecioFin.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrecioFin.Location = New System.Drawing.Point(174, 89)
        Me.lblPrecioFin.Name = "lblPrecioFin"
        Me.lblPrecioFin.Size = New System.Drawing.Size(337, 73)
        Me.lblPrecioFin.TabIndex = 6
        Me.lblPrecioFin.Text = "Monto Bs.0"
        Me.lblPrecioFin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltipe1
        '
        Me.lbltipe1.BackColor = System.Drawing.Color.DimGray
        Me.lbltipe1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbltipe1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipe1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbltipe1.ForeColor = System.Drawing.Color.White
        Me.lbltipe1.Location = New System.Drawing.Point(3, 0)
        Me.lbltipe1.Name = "lbltipe1"
        Me.lbltipe1.Size = New System.Drawing.Size(165, 38)
        Me.lbltipe1.TabIndex = 103
        Me.lbltipe1.Text = "Productos"
        Me.lbltipe1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDefineQty
        '
        Me.lblDefineQty.BackColor = System.Drawing.Color.DimGray
        Me.lblDefineQty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDefineQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDefineQty.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblDefineQty.ForeColor = System.Drawing.Color.White
        Me.lblDefineQty.Location = New System.Drawing.Point(174, 0)
        Me.lblDefineQty.Name = "lblDefineQty"
        Me.lblDefineQty.Size = New System.Drawing.Size(165, 38)
        Me.lblDefineQty.TabIndex = 104
        Me.lblDefineQty.Text = "Incluir Directo"
        Me.lblDefineQty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtSearch
        '
        Me.TxtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSearch.Location = New System.Drawing.Point(345, 3)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(166, 29)
        Me.TxtSearch.TabIndex = 1
        '
        'lblTipoPlace
        '
        Me.lblTipoPlace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipoPlace.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTipoPlace.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblTipoPlace.Location = New System.Drawing.Point(517, 0)
        Me.lblTipoPlace.Name = "lblTipoPlace"
        Me.lblTipoPlace.Size = New System.Drawing.Size(163, 38)
        Me.lblTipoPlace.TabIndex = 105
        Me.lblTipoPlace.Text = "Mesa"
        Me.lblTipoPlace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNroPlace
        '
        Me.lblNroPlace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNroPlace.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblNroPlace.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblNroPlace.Location = New System.Drawing.Point(686, 0)
        Me.lblNroPlace.Name = "lblNroPlace"
        Me.lblNroPlace.Size = New System.Drawing.Size(166, 38)
        Me.lblNroPlace.TabIndex = 106
        Me.lblNroPlace.Text = "100"
        Me.lblNroPlace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DbItems
        '
        Me.DbItems.AllowUserToAddRows = False
        Me.DbItems.AllowUserToDeleteRows = False
        Me.DbItems.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DbItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbItems.Location = New System.Drawing.Point(3, 227)
        Me.DbItems.MultiSelect = False
        Me.DbItems.Name = "DbItems"
        Me.DbItems.ReadOnly = True
        Me.DbItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbItems.Size = New System.Drawing.Size(855, 91)
        Me.DbItems.TabIndex = 5
        '
        'TblMainAll
        '
        Me.TblMainAll.ColumnCount = 3
        Me.TblMainAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TblMainAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TblMainAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TblMainAll.Controls.Add(Me.tbl1, 1, 0)
        Me.TblMainAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblMainAll.Location = New System.Drawing.Point(3, 3)
        Me.TblMainAll.Name = "TblMainAll"
        Me.TblMainAll.RowCount = 2
        Me.TblMainAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblMainAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TblMainAll.Size = New System.Drawing.Size(964, 463)
        Me.TblMainAll.TabIndex = 1
        '
        'PnlWelcome
        '
        Me.PnlWelcome.BackColor = System.Drawing.Color.Black
        Me.PnlWelcome.Controls.Add(Me.TlMain)
        Me.PnlWelcome.Location = New System.Drawing.Point(735, 358)
        Me.PnlWelcome.Name = "PnlWelcome"
        Me.PnlWelcome.Size = New System.Drawing.Size(117, 214)
        Me.PnlWelcome.TabIndex = 2
        Me.PnlWelcome.Visible = False
        '
        'TlMain
        '
        Me.TlMain.ColumnCount = 1
        Me.TlMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlMain.Controls.Add(Me.Pb1, 0, 0)
        Me.TlMain.Controls.Add(Me.TableLayoutPanel13, 0, 1)
        Me.TlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlMain.Location = New System.Drawing.Point(0, 0)
        Me.TlMain.Name = "TlMain"
        Me.TlMain.RowCount = 2
        Me.TlMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 184.0!))
        Me.TlMain.Size = New System.Drawing.Size(117, 214)
        Me.TlMain.TabIndex = 0
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.94564!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.05436!))
        Me.TableLayoutPanel13.Controls.Add(Me.lblDesign, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.PbStar, 1, 0)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(111, 178)
        Me.TableLayoutPanel13.TabIndex = 322
        '
        'lblDesign
        '
        Me.lblDesign.AutoSize = True
        Me.lblDesign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDesign.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesign.ForeColor = System.Drawing.Color.White
        Me.lblDesign.Location = New System.Drawing.Point(3, 0)
        Me.lblDesign.Name = "lblDesign"
        Me.lblDesign.Size = New System.Drawing.Size(74, 178)
        Me.lblDesign.TabIndex = 324
        Me.lblDesign.Text = "Pulse en el Botón Para Iniciar"
        Me.lblDesign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblidDisc)
        Me.Panel2.Controls.Add(Me.lblCuentaNumero)
        Me.Panel2.Controls.Add(Me.lblmidesc)
        Me.Panel2.Controls.Add(Me.lblmiserv)
        Me.Panel2.Controls.Add(Me.LblDesc1)
        Me.Panel2.Controls.Add(Me.lblserv1)
        Me.Panel2.Controls.Add(Me.lblporser)
        Me.Panel2.Controls.Add(Me.Lblprd)
        Me.Panel2.Controls.Add(Me.LblContribuyente)
        Me.Panel2.Controls.Add(Me.LblIdentifica)
        Me.Panel2.Controls.Add(Me.LblJuridico)
        Me.Panel2.Controls.Add(Me.lblpgo)
        Me.Panel2.Controls.Add(Me.LblFalta)
        Me.Panel2.Controls.Add(Me.LblPagadoDev)
        Me.Panel2.Controls.Add(Me.lblSubTotal)
        Me.Panel2.Controls.Add(Me.lblb4)
        Me.Panel2.Controls.Add(Me.lbli3)
        Me.Panel2.Controls.Add(Me.lbli1)
        Me.Panel2.Controls.Add(Me.lbli2)
        Me.Panel2.Controls.Add(Me.lblex)
        Me.Panel2.Controls.Add(Me.lblb3)
        Me.Panel2.Controls.Add(Me.lblb2)
        Me.Panel2.Controls.Add(Me.lblb1)
        Me.Panel2.Controls.Add(Me.lblIgtf)
        Me.Panel2.Controls.Add(Me.lblTotalVenta)
        Me.Panel2.Controls.Add(Me.lblPedido)
        Me.Panel2.Controls.Add(Me.lblLimitarPrecio)
        Me.Panel2.Controls.Add(Me.lblcolores)
        Me.Panel2.Controls.Add(Me.lblelcolor)
        Me.Panel2.Controls.Add(Me.lbllatalla)
        Me.Panel2.Controls.Add(Me.lblfechalote)
        Me.Panel2.Controls.Add(Me.lblnlote)
        Me.Panel2.Controls.Add(Me.lbltallas)
        Me.Panel2.Controls.Add(Me.lbllote)
        Me.Panel2.Controls.Add(Me.lblcom_prod)
        Me.Panel2.Controls.Add(Me.cmbEmpaque)
        Me.Panel2.Controls.Add(Me.lblutcode)
        Me.Panel2.Controls.Add(Me.lblqtyempaque)
        Me.Panel2.Controls.Add(Me.txtprecio)
        Me.Panel2.Controls.Add(Me.lblcostos)
        Me.Panel2.Controls.Add(Me.lblotracambia)
        Me.Panel2.Controls.Add(Me.lblfind9)
        Me.Panel2.Controls.Add(Me.lblfind8)
        Me.Panel2.Controls.Add(Me.lblseriales)
        Me.Panel2.Controls.Add(Me.lblden)
        Me.Panel2.Controls.Add(Me.lblexiste)
        Me.Panel2.Controls.Add(Me.lblubica)
        Me.Panel2.Controls.Add(Me.lblsubdep)
        Me.Panel2.Controls.Add(Me.lblextrax)
        Me.Panel2.Controls.Add(Me.lblGarantia)
        Me.Panel2.Controls.Add(Me.lbldepartament)
        Me.Panel2.Controls.Add(Me.db1)
        Me.Panel2.Controls.Add(Me.lblCodeSelect)
        Me.Panel2.Controls.Add(Me.lblOopciones)
        Me.Panel2.Controls.Add(Me.lblruta)
        Me.Panel2.Controls.Add(Me.pbsublime)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Controls.Add(Me.lblcontorno)
        Me.Panel2.Controls.Add(Me.lbldepartamento)
        Me.Panel2.Controls.Add(Me.lblTotalArticulos)
        Me.Panel2.Controls.Add(Me.LblLock)
        Me.Panel2.Controls.Add(Me.LblvendeSinEx)
        Me.Panel2.Controls.Add(Me.lblespecie)
        Me.Panel2.Controls.Add(Me.lblgrados)
        Me.Panel2.Controls.Add(Me.lbllitros)
        Me.Panel2.Controls.Add(Me.ct1)
        Me.Panel2.Controls.Add(Me.ct3)
        Me.Panel2.Controls.Add(Me.ct2)
        Me.Panel2.Controls.Add(Me.LblFindCosto)
        Me.Panel2.Controls.Add(Me.lblOtroCambia)
        Me.Panel2.Controls.Add(Me.Lbldcto_prod)
        Me.Panel2.Controls.Add(Me.lblFindCmd)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lblfindexiste)
        Me.Panel2.Controls.Add(Me.lbltipounidad)
        Me.Panel2.Controls.Add(Me.LblIvaTipo)
        Me.Panel2.Controls.Add(Me.LblPrecioPseudo)
        Me.Panel2.Controls.Add(Me.LblPseudo)
        Me.Panel2.Controls.Add(Me.LblCode)
        Me.Panel2.Controls.Add(Me.lblTotal)
        Me.Panel2.Controls.Add(Me.lblfind)
        Me.Panel2.Controls.Add(Me.Dbx)
        Me.Panel2.Controls.Add(Me.LblIdCl)
        Me.Panel2.Controls.Add(Me.LblEmailCL)
        Me.Panel2.Controls.Add(Me.LblTelCL)
        Me.Panel2.Controls.Add(Me.LblDirCL)
        Me.Panel2.Controls.Add(Me.LblRifCL)
        Me.Panel2.Location = New System.Drawing.Point(504, 378)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(418, 158)
        Me.Panel2.TabIndex = 19
        Me.Panel2.Visible = False
        '
        'lblmidesc
        '
        Me.lblmidesc.AutoSize = True
        Me.lblmidesc.Location = New System.Drawing.Point(400, 18)
        Me.lblmidesc.Name = "lblmidesc"
        Me.lblmidesc.Size = New System.Drawing.Size(13, 13)
        Me.lblmidesc.TabIndex = 407
        Me.lblmidesc.Text = "0"
        Me.lblmidesc.Visible = False
        '
        'lblmiserv
        '
        Me.lblmiserv.AutoSize = True
        Me.lblmiserv.Location = New System.Drawing.Point(382, 27)
        Me.lblmiserv.Name = "lblmiserv"
        Me.lblmiserv.Size = New System.Drawing.Size(13, 13)
        Me.lblmiserv.TabIndex = 406
        Me.lblmiserv.Text = "0"
        Me.lblmiserv.Visible = False
        '
        'LblDesc1
        '
        Me.LblDesc1.BackColor = System.Drawing.Color.DimGray
        Me.LblDesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDesc1.ForeColor = System.Drawing.Color.Beige
        Me.LblDesc1.Location = New System.Drawing.Point(49, 3)
        Me.LblDesc1.Name = "LblDesc1"
        Me.LblDesc1.Size = New System.Drawing.Size(13, 22)
        Me.LblDesc1.TabIndex = 405
        Me.LblDesc1.Text = "0"
        Me.LblDesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserv1
        '
        Me.lblserv1.BackColor = System.Drawing.Color.DimGray
        Me.lblserv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserv1.ForeColor = System.Drawing.Color.Beige
        Me.lblserv1.Location = New System.Drawing.Point(68, 1)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Size = New System.Drawing.Size(13, 22)
        Me.lblserv1.TabIndex = 404
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblporser
        '
        Me.lblporser.BackColor = System.Drawing.Color.Gray
        Me.lblporser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporser.ForeColor = System.Drawing.Color.Lime
        Me.lblporser.Location = New System.Drawing.Point(165, 66)
        Me.lblporser.Name = "lblporser"
        Me.lblporser.Size = New System.Drawing.Size(15, 22)
        Me.lblporser.TabIndex = 403
        Me.lblporser.Text = "0"
        Me.lblporser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblprd
        '
        Me.Lblprd.BackColor = System.Drawing.Color.Gray
        Me.Lblprd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblprd.ForeColor = System.Drawing.Color.Lime
        Me.Lblprd.Location = New System.Drawing.Point(165, 38)
        Me.Lblprd.Name = "Lblprd"
        Me.Lblprd.Size = New System.Drawing.Size(20, 23)
        Me.Lblprd.TabIndex = 402
        Me.Lblprd.Text = "0"
        Me.Lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblContribuyente
        '
        Me.LblContribuyente.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblContribuyente.ForeColor = System.Drawing.Color.Maroon
        Me.LblContribuyente.Location = New System.Drawing.Point(333, 87)
        Me.LblContribuyente.Name = "LblContribuyente"
        Me.LblContribuyente.Size = New System.Drawing.Size(10, 25)
        Me.LblContribuyente.TabIndex = 401
        Me.LblContribuyente.Text = "0"
        Me.LblContribuyente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblContribuyente.Visible = False
        '
        'LblIdentifica
        '
        Me.LblIdentifica.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblIdentifica.ForeColor = System.Drawing.Color.Maroon
        Me.LblIdentifica.Location = New System.Drawing.Point(328, 119)
        Me.LblIdentifica.Name = "LblIdentifica"
        Me.LblIdentifica.Size = New System.Drawing.Size(10, 25)
        Me.LblIdentifica.TabIndex = 400
        Me.LblIdentifica.Text = "0"
        Me.LblIdentifica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIdentifica.Visible = False
        '
        'LblJuridico
        '
        Me.LblJuridico.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblJuridico.ForeColor = System.Drawing.Color.Maroon
        Me.LblJuridico.Location = New System.Drawing.Point(313, 101)
        Me.LblJuridico.Name = "LblJuridico"
        Me.LblJuridico.Size = New System.Drawing.Size(10, 25)
        Me.LblJuridico.TabIndex = 399
        Me.LblJuridico.Text = "0"
        Me.LblJuridico.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblJuridico.Visible = False
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.Gray
        Me.lblpgo.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblpgo.ForeColor = System.Drawing.Color.Yellow
        Me.lblpgo.Location = New System.Drawing.Point(352, 60)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.Size = New System.Drawing.Size(24, 23)
        Me.lblpgo.TabIndex = 398
        Me.lblpgo.Text = "Efectivo"
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblFalta
        '
        Me.LblFalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFalta.ForeColor = System.Drawing.Color.Navy
        Me.LblFalta.Location = New System.Drawing.Point(349, 131)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Size = New System.Drawing.Size(27, 18)
        Me.LblFalta.TabIndex = 397
        Me.LblFalta.Text = "0"
        Me.LblFalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblFalta.Visible = False
        '
        'LblPagadoDev
        '
        Me.LblPagadoDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoDev.ForeColor = System.Drawing.Color.Navy
        Me.LblPagadoDev.Location = New System.Drawing.Point(349, 111)
        Me.LblPagadoDev.Name = "LblPagadoDev"
        Me.LblPagadoDev.Size = New System.Drawing.Size(27, 18)
        Me.LblPagadoDev.TabIndex = 396
        Me.LblPagadoDev.Text = "0"
        Me.LblPagadoDev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPagadoDev.Visible = False
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.BackColor = System.Drawing.Color.Yellow
        Me.lblSubTotal.Location = New System.Drawing.Point(313, 15)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(13, 13)
        Me.lblSubTotal.TabIndex = 364
        Me.lblSubTotal.Text = "0"
        Me.lblSubTotal.Visible = False
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.BackColor = System.Drawing.Color.Maroon
        Me.lblb4.Location = New System.Drawing.Point(344, 37)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(13, 13)
        Me.lblb4.TabIndex = 363
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.BackColor = System.Drawing.Color.Yellow
        Me.lbli3.Location = New System.Drawing.Point(329, 57)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(13, 13)
        Me.lbli3.TabIndex = 362
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.BackColor = System.Drawing.Color.Yellow
        Me.lbli1.Location = New System.Drawing.Point(295, 57)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(13, 13)
        Me.lbli1.TabIndex = 360
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.BackColor = System.Drawing.Color.Yellow
        Me.lbli2.Location = New System.Drawing.Point(313, 56)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(13, 13)
        Me.lbli2.TabIndex = 361
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblex
        '
        Me.lblex.AutoSize = True
        Me.lblex.BackColor = System.Drawing.Color.Maroon
        Me.lblex.Location = New System.Drawing.Point(363, 36)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(13, 13)
        Me.lblex.TabIndex = 359
        Me.lblex.Text = "0"
        Me.lblex.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.BackColor = System.Drawing.Color.Maroon
        Me.lblb3.Location = New System.Drawing.Point(329, 36)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(13, 13)
        Me.lblb3.TabIndex = 358
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.BackColor = System.Drawing.Color.Maroon
        Me.lblb2.Location = New System.Drawing.Point(313, 36)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(13, 13)
        Me.lblb2.TabIndex = 357
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.BackColor = System.Drawing.Color.Maroon
        Me.lblb1.Location = New System.Drawing.Point(295, 36)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(13, 13)
        Me.lblb1.TabIndex = 356
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lblIgtf
        '
        Me.lblIgtf.AutoSize = True
        Me.lblIgtf.BackColor = System.Drawing.Color.Yellow
        Me.lblIgtf.Location = New System.Drawing.Point(345, 13)
        Me.lblIgtf.Name = "lblIgtf"
        Me.lblIgtf.Size = New System.Drawing.Size(13, 13)
        Me.lblIgtf.TabIndex = 355
        Me.lblIgtf.Text = "0"
        Me.lblIgtf.Visible = False
        '
        'lblTotalVenta
        '
        Me.lblTotalVenta.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblTotalVenta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVenta.Location = New System.Drawing.Point(260, 98)
        Me.lblTotalVenta.Name = "lblTotalVenta"
        Me.lblTotalVenta.Size = New System.Drawing.Size(14, 22)
        Me.lblTotalVenta.TabIndex = 354
        Me.lblTotalVenta.Text = "0"
        Me.lblTotalVenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalVenta.Visible = False
        '
        'lblPedido
        '
        Me.lblPedido.BackColor = System.Drawing.Color.Maroon
        Me.lblPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedido.ForeColor = System.Drawing.Color.DimGray
        Me.lblPedido.Location = New System.Drawing.Point(258, 125)
        Me.lblPedido.Name = "lblPedido"
        Me.lblPedido.Size = New System.Drawing.Size(21, 25)
        Me.lblPedido.TabIndex = 353
        Me.lblPedido.Text = "0"
        Me.lblPedido.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLimitarPrecio
        '
        Me.lblLimitarPrecio.AutoSize = True
        Me.lblLimitarPrecio.BackColor = System.Drawing.Color.Yellow
        Me.lblLimitarPrecio.Location = New System.Drawing.Point(274, 89)
        Me.lblLimitarPrecio.Name = "lblLimitarPrecio"
        Me.lblLimitarPrecio.Size = New System.Drawing.Size(13, 13)
        Me.lblLimitarPrecio.TabIndex = 352
        Me.lblLimitarPrecio.Text = "0"
        Me.lblLimitarPrecio.Visible = False
        '
        'lblcolores
        '
        Me.lblcolores.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblcolores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcolores.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolores.Location = New System.Drawing.Point(202, 111)
        Me.lblcolores.Name = "lblcolores"
        Me.lblcolores.Size = New System.Drawing.Size(14, 22)
        Me.lblcolores.TabIndex = 351
        Me.lblcolores.Text = "0"
        Me.lblcolores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcolores.Visible = False
        '
        'lblelcolor
        '
        Me.lblelcolor.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lblelcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcolor.Location = New System.Drawing.Point(185, 69)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(14, 22)
        Me.lblelcolor.TabIndex = 350
        Me.lblelcolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblelcolor.Visible = False
        '
        'lbllatalla
        '
        Me.lbllatalla.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbllatalla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllatalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllatalla.Location = New System.Drawing.Point(165, 67)
        Me.lbllatalla.Name = "lbllatalla"
        Me.lbllatalla.Size = New System.Drawing.Size(14, 22)
        Me.lbllatalla.TabIndex = 349
        Me.lbllatalla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllatalla.Visible = False
        '
        'lblfechalote
        '
        Me.lblfechalote.BackColor = System.Drawing.Color.Yellow
        Me.lblfechalote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechalote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfechalote.Location = New System.Drawing.Point(209, 89)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(14, 22)
        Me.lblfechalote.TabIndex = 348
        Me.lblfechalote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfechalote.Visible = False
        '
        'lblnlote
        '
        Me.lblnlote.BackColor = System.Drawing.Color.Yellow
        Me.lblnlote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnlote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnlote.Location = New System.Drawing.Point(202, 89)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(14, 22)
        Me.lblnlote.TabIndex = 347
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblnlote.Visible = False
        '
        'lbltallas
        '
        Me.lbltallas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.lbltallas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltallas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltallas.Location = New System.Drawing.Point(187, 111)
        Me.lbltallas.Name = "lbltallas"
        Me.lbltallas.Size = New System.Drawing.Size(14, 22)
        Me.lbltallas.TabIndex = 346
        Me.lbltallas.Text = "0"
        Me.lbltallas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltallas.Visible = False
        '
        'lbllote
        '
        Me.lbllote.BackColor = System.Drawing.Color.Yellow
        Me.lbllote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllote.Location = New System.Drawing.Point(185, 89)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(14, 22)
        Me.lbllote.TabIndex = 345
        Me.lbllote.Text = "0"
        Me.lbllote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbllote.Visible = False
        '
        'lblcom_prod
        '
        Me.lblcom_prod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcom_prod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcom_prod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcom_prod.Location = New System.Drawing.Point(203, 62)
        Me.lblcom_prod.Name = "lblcom_prod"
        Me.lblcom_prod.Size = New System.Drawing.Size(16, 19)
        Me.lblcom_prod.TabIndex = 344
        Me.lblcom_prod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcom_prod.Visible = False
        '
        'cmbEmpaque
        '
        Me.cmbEmpaque.AutoSize = True
        Me.cmbEmpaque.BackColor = System.Drawing.Color.Yellow
        Me.cmbEmpaque.Location = New System.Drawing.Point(257, 79)
        Me.cmbEmpaque.Name = "cmbEmpaque"
        Me.cmbEmpaque.Size = New System.Drawing.Size(13, 13)
        Me.cmbEmpaque.TabIndex = 343
        Me.cmbEmpaque.Text = "0"
        Me.cmbEmpaque.Visible = False
        '
        'lblutcode
        '
        Me.lblutcode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblutcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblutcode.Location = New System.Drawing.Point(182, 33)
        Me.lblutcode.Name = "lblutcode"
        Me.lblutcode.Size = New System.Drawing.Size(15, 22)
        Me.lblutcode.TabIndex = 342
        Me.lblutcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblutcode.Visible = False
        '
        'lblqtyempaque
        '
        Me.lblqtyempaque.AutoSize = True
        Me.lblqtyempaque.BackColor = System.Drawing.Color.Yellow
        Me.lblqtyempaque.Location = New System.Drawing.Point(238, 74)
        Me.lblqtyempaque.Name = "lblqtyempaque"
        Me.lblqtyempaque.Size = New System.Drawing.Size(13, 13)
        Me.lblqtyempaque.TabIndex = 341
        Me.lblqtyempaque.Text = "0"
        Me.lblqtyempaque.Visible = False
        '
        'txtprecio
        '
        Me.txtprecio.AutoSize = True
        Me.txtprecio.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.txtprecio.Location = New System.Drawing.Point(184, 0)
        Me.txtprecio.Name = "txtprecio"
        Me.txtprecio.Size = New System.Drawing.Size(13, 13)
        Me.txtprecio.TabIndex = 340
        Me.txtprecio.Text = "0"
        Me.txtprecio.Visible = False
        '
        'lblcostos
        '
        Me.lblcostos.AutoSize = True
        Me.lblcostos.BackColor = System.Drawing.Color.Yellow
        Me.lblcostos.Location = New System.Drawing.Point(266, 68)
        Me.lblcostos.Name = "lblcostos"
        Me.lblcostos.Size = New System.Drawing.Size(13, 13)
        Me.lblcostos.TabIndex = 339
        Me.lblcostos.Text = "0"
        Me.lblcostos.Visible = False
        '
        'lblotracambia
        '
        Me.lblotracambia.AutoSize = True
        Me.lblotracambia.BackColor = System.Drawing.Color.Yellow
        Me.lblotracambia.Location = New System.Drawing.Point(228, 58)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(13, 13)
        Me.lblotracambia.TabIndex = 338
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.Visible = False
        '
        'lblfind9
        '
        Me.lblfind9.AutoSize = True
        Me.lblfind9.BackColor = System.Drawing.Color.Yellow
        Me.lblfind9.Location = New System.Drawing.Point(266, 51)
        Me.lblfind9.Name = "lblfind9"
        Me.lblfind9.Size = New System.Drawing.Size(13, 13)
        Me.lblfind9.TabIndex = 337
        Me.lblfind9.Text = "0"
        Me.lblfind9.Visible = False
        '
        'lblfind8
        '
        Me.lblfind8.AutoSize = True
        Me.lblfind8.BackColor = System.Drawing.Color.Yellow
        Me.lblfind8.Location = New System.Drawing.Point(247, 57)
        Me.lblfind8.Name = "lblfind8"
        Me.lblfind8.Size = New System.Drawing.Size(13, 13)
        Me.lblfind8.TabIndex = 336
        Me.lblfind8.Text = "0"
        Me.lblfind8.Visible = False
        '
        'lblseriales
        '
        Me.lblseriales.AutoSize = True
        Me.lblseriales.BackColor = System.Drawing.Color.Yellow
        Me.lblseriales.Location = New System.Drawing.Point(266, 32)
        Me.lblseriales.Name = "lblseriales"
        Me.lblseriales.Size = New System.Drawing.Size(13, 13)
        Me.lblseriales.TabIndex = 335
        Me.lblseriales.Text = "0"
        Me.lblseriales.Visible = False
        '
        'lblden
        '
        Me.lblden.AutoSize = True
        Me.lblden.BackColor = System.Drawing.Color.Yellow
        Me.lblden.Location = New System.Drawing.Point(266, 9)
        Me.lblden.Name = "lblden"
        Me.lblden.Size = New System.Drawing.Size(13, 13)
        Me.lblden.TabIndex = 334
        Me.lblden.Text = "0"
        Me.lblden.Visible = False
        '
        'lblexiste
        '
        Me.lblexiste.AutoSize = True
        Me.lblexiste.BackColor = System.Drawing.Color.Yellow
        Me.lblexiste.Location = New System.Drawing.Point(247, 35)
        Me.lblexiste.Name = "lblexiste"
        Me.lblexiste.Size = New System.Drawing.Size(13, 13)
        Me.lblexiste.TabIndex = 333
        Me.lblexiste.Text = "0"
        Me.lblexiste.Visible = False
        '
        'lblubica
        '
        Me.lblubica.AutoSize = True
        Me.lblubica.BackColor = System.Drawing.Color.Yellow
        Me.lblubica.Location = New System.Drawing.Point(247, 10)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(13, 13)
        Me.lblubica.TabIndex = 332
        Me.lblubica.Text = "0"
        Me.lblubica.Visible = False
        '
        'lblsubdep
        '
        Me.lblsubdep.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblsubdep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsubdep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsubdep.Location = New System.Drawing.Point(225, 35)
        Me.lblsubdep.Name = "lblsubdep"
        Me.lblsubdep.Size = New System.Drawing.Size(16, 19)
        Me.lblsubdep.TabIndex = 331
        Me.lblsubdep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsubdep.Visible = False
        '
        'lblextrax
        '
        Me.lblextrax.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblextrax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblextrax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextrax.Location = New System.Drawing.Point(203, 38)
        Me.lblextrax.Name = "lblextrax"
        Me.lblextrax.Size = New System.Drawing.Size(16, 19)
        Me.lblextrax.TabIndex = 330
        Me.lblextrax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblextrax.Visible = False
        '
        'lblGarantia
        '
        Me.lblGarantia.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblGarantia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGarantia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGarantia.Location = New System.Drawing.Point(225, 11)
        Me.lblGarantia.Name = "lblGarantia"
        Me.lblGarantia.Size = New System.Drawing.Size(16, 19)
        Me.lblGarantia.TabIndex = 329
        Me.lblGarantia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGarantia.Visible = False
        '
        'lbldepartament
        '
        Me.lbldepartament.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lbldepartament.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldepartament.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepartament.Location = New System.Drawing.Point(203, 11)
        Me.lbldepartament.Name = "lbldepartament"
        Me.lbldepartament.Size = New System.Drawing.Size(16, 19)
        Me.lbldepartament.TabIndex = 328
        Me.lbldepartament.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldepartament.Visible = False
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(209, 125)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(32, 33)
        Me.db1.TabIndex = 327
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'lblCodeSelect
        '
        Me.lblCodeSelect.BackColor = System.Drawing.Color.Yellow
        Me.lblCodeSelect.Location = New System.Drawing.Point(112, 137)
        Me.lblCodeSelect.Name = "lblCodeSelect"
        Me.lblCodeSelect.Size = New System.Drawing.Size(13, 13)
        Me.lblCodeSelect.TabIndex = 326
        Me.lblCodeSelect.Visible = False
        '
        'lblOopciones
        '
        Me.lblOopciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOopciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOopciones.Location = New System.Drawing.Point(152, 108)
        Me.lblOopciones.Name = "lblOopciones"
        Me.lblOopciones.Size = New System.Drawing.Size(25, 18)
        Me.lblOopciones.TabIndex = 325
        Me.lblOopciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOopciones.Visible = False
        '
        'lblruta
        '
        Me.lblruta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblruta.ForeColor = System.Drawing.Color.DimGray
        Me.lblruta.Location = New System.Drawing.Point(9, 137)
        Me.lblruta.Name = "lblruta"
        Me.lblruta.Size = New System.Drawing.Size(24, 14)
        Me.lblruta.TabIndex = 324
        Me.lblruta.Text = "Origen"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(158, 132)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(19, 17)
        Me.ListBox1.TabIndex = 322
        Me.ListBox1.Visible = False
        '
        'lblcontorno
        '
        Me.lblcontorno.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcontorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcontorno.Location = New System.Drawing.Point(81, 131)
        Me.lblcontorno.Name = "lblcontorno"
        Me.lblcontorno.Size = New System.Drawing.Size(25, 18)
        Me.lblcontorno.TabIndex = 321
        Me.lblcontorno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcontorno.Visible = False
        '
        'lbldepartamento
        '
        Me.lbldepartamento.BackColor = System.Drawing.Color.DimGray
        Me.lbldepartamento.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lbldepartamento.ForeColor = System.Drawing.Color.White
        Me.lbldepartamento.Location = New System.Drawing.Point(52, 131)
        Me.lbldepartamento.Name = "lbldepartamento"
        Me.lbldepartamento.Size = New System.Drawing.Size(24, 20)
        Me.lbldepartamento.TabIndex = 320
        Me.lbldepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalArticulos
        '
        Me.lblTotalArticulos.AutoSize = True
        Me.lblTotalArticulos.BackColor = System.Drawing.Color.Yellow
        Me.lblTotalArticulos.Location = New System.Drawing.Point(63, 117)
        Me.lblTotalArticulos.Name = "lblTotalArticulos"
        Me.lblTotalArticulos.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalArticulos.TabIndex = 319
        Me.lblTotalArticulos.Text = "0"
        Me.lblTotalArticulos.Visible = False
        '
        'LblLock
        '
        Me.LblLock.AutoSize = True
        Me.LblLock.BackColor = System.Drawing.Color.Yellow
        Me.LblLock.Location = New System.Drawing.Point(25, 117)
        Me.LblLock.Name = "LblLock"
        Me.LblLock.Size = New System.Drawing.Size(13, 13)
        Me.LblLock.TabIndex = 316
        Me.LblLock.Text = "0"
        Me.LblLock.Visible = False
        '
        'LblvendeSinEx
        '
        Me.LblvendeSinEx.AutoSize = True
        Me.LblvendeSinEx.BackColor = System.Drawing.Color.Yellow
        Me.LblvendeSinEx.Location = New System.Drawing.Point(9, 117)
        Me.LblvendeSinEx.Name = "LblvendeSinEx"
        Me.LblvendeSinEx.Size = New System.Drawing.Size(13, 13)
        Me.LblvendeSinEx.TabIndex = 315
        Me.LblvendeSinEx.Text = "0"
        Me.LblvendeSinEx.Visible = False
        '
        'lblespecie
        '
        Me.lblespecie.BackColor = System.Drawing.Color.Yellow
        Me.lblespecie.Location = New System.Drawing.Point(58, 79)
        Me.lblespecie.Name = "lblespecie"
        Me.lblespecie.Size = New System.Drawing.Size(13, 13)
        Me.lblespecie.TabIndex = 314
        Me.lblespecie.Visible = False
        '
        'lblgrados
        '
        Me.lblgrados.AutoSize = True
        Me.lblgrados.BackColor = System.Drawing.Color.Yellow
        Me.lblgrados.Location = New System.Drawing.Point(39, 79)
        Me.lblgrados.Name = "lblgrados"
        Me.lblgrados.Size = New System.Drawing.Size(13, 13)
        Me.lblgrados.TabIndex = 313
        Me.lblgrados.Text = "0"
        Me.lblgrados.Visible = False
        '
        'lbllitros
        '
        Me.lbllitros.AutoSize = True
        Me.lbllitros.BackColor = System.Drawing.Color.Yellow
        Me.lbllitros.Location = New System.Drawing.Point(20, 79)
        Me.lbllitros.Name = "lbllitros"
        Me.lbllitros.Size = New System.Drawing.Size(13, 13)
        Me.lbllitros.TabIndex = 312
        Me.lbllitros.Text = "0"
        Me.lbllitros.Visible = False
        '
        'ct1
        '
        Me.ct1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ct1.Location = New System.Drawing.Point(23, 101)
        Me.ct1.Name = "ct1"
        Me.ct1.Size = New System.Drawing.Size(37, 10)
        Me.ct1.TabIndex = 309
        Me.ct1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ct1.Visible = False
        '
        'ct3
        '
        Me.ct3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ct3.Location = New System.Drawing.Point(109, 101)
        Me.ct3.Name = "ct3"
        Me.ct3.Size = New System.Drawing.Size(37, 10)
        Me.ct3.TabIndex = 311
        Me.ct3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ct3.Visible = False
        '
        'ct2
        '
        Me.ct2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ct2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ct2.Location = New System.Drawing.Point(66, 101)
        Me.ct2.Name = "ct2"
        Me.ct2.Size = New System.Drawing.Size(37, 10)
        Me.ct2.TabIndex = 310
        Me.ct2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ct2.Visible = False
        '
        'LblFindCosto
        '
        Me.LblFindCosto.BackColor = System.Drawing.Color.Maroon
        Me.LblFindCosto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFindCosto.ForeColor = System.Drawing.Color.DimGray
        Me.LblFindCosto.Location = New System.Drawing.Point(138, 35)
        Me.LblFindCosto.Name = "LblFindCosto"
        Me.LblFindCosto.Size = New System.Drawing.Size(21, 25)
        Me.LblFindCosto.TabIndex = 307
        Me.LblFindCosto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOtroCambia
        '
        Me.lblOtroCambia.BackColor = System.Drawing.Color.Maroon
        Me.lblOtroCambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOtroCambia.ForeColor = System.Drawing.Color.DimGray
        Me.lblOtroCambia.Location = New System.Drawing.Point(138, 67)
        Me.lblOtroCambia.Name = "lblOtroCambia"
        Me.lblOtroCambia.Size = New System.Drawing.Size(21, 25)
        Me.lblOtroCambia.TabIndex = 306
        Me.lblOtroCambia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbldcto_prod
        '
        Me.Lbldcto_prod.BackColor = System.Drawing.Color.Maroon
        Me.Lbldcto_prod.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbldcto_prod.ForeColor = System.Drawing.Color.DimGray
        Me.Lbldcto_prod.Location = New System.Drawing.Point(111, 68)
        Me.Lbldcto_prod.Name = "Lbldcto_prod"
        Me.Lbldcto_prod.Size = New System.Drawing.Size(21, 25)
        Me.Lbldcto_prod.TabIndex = 305
        Me.Lbldcto_prod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFindCmd
        '
        Me.lblFindCmd.BackColor = System.Drawing.Color.Maroon
        Me.lblFindCmd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFindCmd.ForeColor = System.Drawing.Color.DimGray
        Me.lblFindCmd.Location = New System.Drawing.Point(80, 67)
        Me.lblFindCmd.Name = "lblFindCmd"
        Me.lblFindCmd.Size = New System.Drawing.Size(21, 25)
        Me.lblFindCmd.TabIndex = 304
        Me.lblFindCmd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(96, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 22)
        Me.Label1.TabIndex = 302
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfindexiste
        '
        Me.lblfindexiste.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblfindexiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfindexiste.ForeColor = System.Drawing.Color.White
        Me.lblfindexiste.Location = New System.Drawing.Point(80, 51)
        Me.lblfindexiste.Name = "lblfindexiste"
        Me.lblfindexiste.Size = New System.Drawing.Size(10, 24)
        Me.lblfindexiste.TabIndex = 301
        Me.lblfindexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltipounidad
        '
        Me.lbltipounidad.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lbltipounidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipounidad.ForeColor = System.Drawing.Color.White
        Me.lbltipounidad.Location = New System.Drawing.Point(66, 51)
        Me.lbltipounidad.Name = "lbltipounidad"
        Me.lbltipounidad.Size = New System.Drawing.Size(10, 20)
        Me.lbltipounidad.TabIndex = 300
        Me.lbltipounidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblIvaTipo
        '
        Me.LblIvaTipo.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.LblIvaTipo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblIvaTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIvaTipo.Location = New System.Drawing.Point(49, 51)
        Me.LblIvaTipo.Name = "LblIvaTipo"
        Me.LblIvaTipo.Size = New System.Drawing.Size(16, 19)
        Me.LblIvaTipo.TabIndex = 299
        Me.LblIvaTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIvaTipo.Visible = False
        '
        'LblPrecioPseudo
        '
        Me.LblPrecioPseudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPrecioPseudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPrecioPseudo.Location = New System.Drawing.Point(28, 51)
        Me.LblPrecioPseudo.Name = "LblPrecioPseudo"
        Me.LblPrecioPseudo.Size = New System.Drawing.Size(16, 19)
        Me.LblPrecioPseudo.TabIndex = 298
        Me.LblPrecioPseudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPrecioPseudo.Visible = False
        '
        'LblPseudo
        '
        Me.LblPseudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPseudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPseudo.Location = New System.Drawing.Point(6, 51)
        Me.LblPseudo.Name = "LblPseudo"
        Me.LblPseudo.Size = New System.Drawing.Size(16, 19)
        Me.LblPseudo.TabIndex = 297
        Me.LblPseudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPseudo.Visible = False
        '
        'LblCode
        '
        Me.LblCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.Location = New System.Drawing.Point(50, 32)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(37, 19)
        Me.LblCode.TabIndex = 296
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCode.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.DimGray
        Me.lblTotal.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.ForeColor = System.Drawing.Color.Yellow
        Me.lblTotal.Location = New System.Drawing.Point(28, 27)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(10, 22)
        Me.lblTotal.TabIndex = 179
        Me.lblTotal.Text = "100"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfind
        '
        Me.lblfind.BackColor = System.Drawing.Color.DimGray
        Me.lblfind.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblfind.ForeColor = System.Drawing.Color.Yellow
        Me.lblfind.Location = New System.Drawing.Point(12, 27)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.Size = New System.Drawing.Size(10, 22)
        Me.lblfind.TabIndex = 178
        Me.lblfind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dbx
        '
        Me.Dbx.AllowUserToAddRows = False
        Me.Dbx.AllowUserToDeleteRows = False
        Me.Dbx.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dbx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbx.Location = New System.Drawing.Point(145, 9)
        Me.Dbx.MultiSelect = False
        Me.Dbx.Name = "Dbx"
        Me.Dbx.ReadOnly = True
        Me.Dbx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbx.Size = New System.Drawing.Size(32, 21)
        Me.Dbx.TabIndex = 19
        Me.Dbx.Visible = False
        '
        'LblIdCl
        '
        Me.LblIdCl.BackColor = System.Drawing.Color.Yellow
        Me.LblIdCl.Location = New System.Drawing.Point(93, 10)
        Me.LblIdCl.Name = "LblIdCl"
        Me.LblIdCl.Size = New System.Drawing.Size(21, 17)
        Me.LblIdCl.TabIndex = 177
        '
        'LblEmailCL
        '
        Me.LblEmailCL.BackColor = System.Drawing.Color.Yellow
        Me.LblEmailCL.Location = New System.Drawing.Point(66, 10)
        Me.LblEmailCL.Name = "LblEmailCL"
        Me.LblEmailCL.Size = New System.Drawing.Size(21, 17)
        Me.LblEmailCL.TabIndex = 176
        '
        'LblTelCL
        '
        Me.LblTelCL.BackColor = System.Drawing.Color.Yellow
        Me.LblTelCL.Location = New System.Drawing.Point(120, 10)
        Me.LblTelCL.Name = "LblTelCL"
        Me.LblTelCL.Size = New System.Drawing.Size(21, 17)
        Me.LblTelCL.TabIndex = 175
        '
        'LblDirCL
        '
        Me.LblDirCL.BackColor = System.Drawing.Color.Yellow
        Me.LblDirCL.Location = New System.Drawing.Point(39, 9)
        Me.LblDirCL.Name = "LblDirCL"
        Me.LblDirCL.Size = New System.Drawing.Size(21, 17)
        Me.LblDirCL.TabIndex = 174
        '
        'LblRifCL
        '
        Me.LblRifCL.BackColor = System.Drawing.Color.Yellow
        Me.LblRifCL.Location = New System.Drawing.Point(12, 7)
        Me.LblRifCL.Name = "LblRifCL"
        Me.LblRifCL.Size = New System.Drawing.Size(21, 17)
        Me.LblRifCL.TabIndex = 173
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.TabPage2)
        Me.TabMain.Controls.Add(Me.TabPage1)
        Me.TabMain.Controls.Add(Me.TabPage3)
        Me.TabMain.Controls.Add(Me.TabPage4)
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TabMain.Location = New System.Drawing.Point(3, 54)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(978, 499)
        Me.TabMain.TabIndex = 20
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TblCustomers)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(970, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos del Cliente"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TblCustomers
        '
        Me.TblCustomers.ColumnCount = 3
        Me.TblCustomers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TblCustomers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 86.0!))
        Me.TblCustomers.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.0!))
        Me.TblCustomers.Controls.Add(Me.TableLayoutPanel18, 1, 1)
        Me.TblCustomers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblCustomers.Location = New System.Drawing.Point(3, 3)
        Me.TblCustomers.Name = "TblCustomers"
        Me.TblCustomers.RowCount = 3
        Me.TblCustomers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TblCustomers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 83.33333!))
        Me.TblCustomers.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.333332!))
        Me.TblCustomers.Size = New System.Drawing.Size(964, 463)
        Me.TblCustomers.TabIndex = 24
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.TlNUmPad, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.lbladd, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.lblComantario, 0, 3)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(70, 41)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 4
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(823, 379)
        Me.TableLayoutPanel18.TabIndex = 294
        '
        'TlNUmPad
        '
        Me.TlNUmPad.ColumnCount = 3
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 232.0!))
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel4, 2, 0)
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel9, 1, 0)
        Me.TlNUmPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlNUmPad.Location = New System.Drawing.Point(3, 55)
        Me.TlNUmPad.Name = "TlNUmPad"
        Me.TlNUmPad.RowCount = 1
        Me.TlNUmPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlNUmPad.Size = New System.Drawing.Size(817, 229)
        Me.TlNUmPad.TabIndex = 3
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.BtnCrearNUevo, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.BtnBUscar, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.BtnDelete, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(588, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.78261!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.21739!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(226, 223)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'BtnDelete
        '
        Me.BtnDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnDelete.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.Location = New System.Drawing.Point(3, 3)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(220, 50)
        Me.BtnDelete.TabIndex = 4
        Me.BtnDelete.Text = "Borrar"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.BtnJ, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.BtnP, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.BtnG, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.BtnE, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.BtnV, 0, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(110, 223)
        Me.TableLayoutPanel7.TabIndex = 16
        '
        'BtnJ
        '
        Me.BtnJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnJ.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnJ.Location = New System.Drawing.Point(3, 135)
        Me.BtnJ.Name = "BtnJ"
        Me.BtnJ.Size = New System.Drawing.Size(104, 38)
        Me.BtnJ.TabIndex = 17
        Me.BtnJ.Text = "J"
        Me.BtnJ.UseVisualStyleBackColor = True
        '
        'BtnP
        '
        Me.BtnP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnP.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnP.Location = New System.Drawing.Point(3, 91)
        Me.BtnP.Name = "BtnP"
        Me.BtnP.Size = New System.Drawing.Size(104, 38)
        Me.BtnP.TabIndex = 16
        Me.BtnP.Text = "P"
        Me.BtnP.UseVisualStyleBackColor = True
        '
        'BtnG
        '
        Me.BtnG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnG.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnG.Location = New System.Drawing.Point(3, 179)
        Me.BtnG.Name = "BtnG"
        Me.BtnG.Size = New System.Drawing.Size(104, 41)
        Me.BtnG.TabIndex = 6
        Me.BtnG.Text = "G"
        Me.BtnG.UseVisualStyleBackColor = True
        '
        'BtnE
        '
        Me.BtnE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnE.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnE.Location = New System.Drawing.Point(3, 47)
        Me.BtnE.Name = "BtnE"
        Me.BtnE.Size = New System.Drawing.Size(104, 38)
        Me.BtnE.TabIndex = 5
        Me.BtnE.Text = "E"
        Me.BtnE.UseVisualStyleBackColor = True
        '
        'BtnV
        '
        Me.BtnV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnV.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnV.Location = New System.Drawing.Point(3, 3)
        Me.BtnV.Name = "BtnV"
        Me.BtnV.Size = New System.Drawing.Size(104, 38)
        Me.BtnV.TabIndex = 4
        Me.BtnV.Text = "V"
        Me.BtnV.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.btn0, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.btn3, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btn2, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btn1, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.btn6, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btn5, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btn4, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.btn9, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.btn8, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.nbtn7, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(119, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(463, 223)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'btn0
        '
        Me.TableLayoutPanel9.SetColumnSpan(Me.btn0, 3)
        Me.btn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn0.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn0.Location = New System.Drawing.Point(3, 168)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(457, 52)
        Me.btn0.TabIndex = 12
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn3.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn3.Location = New System.Drawing.Point(311, 113)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(149, 49)
        Me.btn3.TabIndex = 11
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn2.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn2.Location = New System.Drawing.Point(157, 113)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(148, 49)
        Me.btn2.TabIndex = 10
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn1.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn1.Location = New System.Drawing.Point(3, 113)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(148, 49)
        Me.btn1.TabIndex = 9
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn6.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn6.Location = New System.Drawing.Point(311, 58)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(149, 49)
        Me.btn6.TabIndex = 8
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn5.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn5.Location = New System.Drawing.Point(157, 58)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(148, 49)
        Me.btn5.TabIndex = 7
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn4.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn4.Location = New System.Drawing.Point(3, 58)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(148, 49)
        Me.btn4.TabIndex = 6
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn9.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn9.Location = New System.Drawing.Point(311, 3)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(149, 49)
        Me.btn9.TabIndex = 5
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn8.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.btn8.Location = New System.Drawing.Point(157, 3)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(148, 49)
        Me.btn8.TabIndex = 4
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'nbtn7
        '
        Me.nbtn7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nbtn7.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.nbtn7.Location = New System.Drawing.Point(3, 3)
        Me.nbtn7.Name = "nbtn7"
        Me.nbtn7.Size = New System.Drawing.Size(148, 49)
        Me.nbtn7.TabIndex = 3
        Me.nbtn7.Text = "7"
        Me.nbtn7.UseVisualStyleBackColor = True
        '
        'lbladd
        '
        Me.lbladd.BackColor = System.Drawing.Color.LightGray
        Me.lbladd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbladd.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.lbladd.ForeColor = System.Drawing.Color.White
        Me.lbladd.Location = New System.Drawing.Point(3, 0)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(817, 52)
        Me.lbladd.TabIndex = 291
        Me.lbladd.Text = "Digite su Número de Identificación"
        Me.lbladd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightGray
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(3, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(817, 47)
        Me.Label3.TabIndex = 292
        Me.Label3.Text = "Cliente .... XXXXXX"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblComantario
        '
        Me.lblComantario.BackColor = System.Drawing.Color.LightGray
        Me.lblComantario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComantario.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblComantario.ForeColor = System.Drawing.Color.Navy
        Me.lblComantario.Location = New System.Drawing.Point(3, 334)
        Me.lblComantario.Name = "lblComantario"
        Me.lblComantario.Size = New System.Drawing.Size(817, 45)
        Me.lblComantario.TabIndex = 293
        Me.lblComantario.Text = "Luego, Pulse Buscar..."
        Me.lblComantario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TblMainAll)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(970, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cuenta"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(970, 469)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Busqueda Mediante Listado"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.tblBUsqueda, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(964, 463)
        Me.TableLayoutPanel8.TabIndex = 3
        '
        'tblBUsqueda
        '
        Me.tblBUsqueda.ColumnCount = 1
        Me.tblBUsqueda.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblBUsqueda.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.tblBUsqueda.Controls.Add(Me.DbBuscar, 0, 1)
        Me.tblBUsqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblBUsqueda.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tblBUsqueda.Location = New System.Drawing.Point(51, 3)
        Me.tblBUsqueda.Name = "tblBUsqueda"
        Me.tblBUsqueda.RowCount = 3
        Me.tblBUsqueda.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.tblBUsqueda.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 96.62775!))
        Me.tblBUsqueda.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.372244!))
        Me.tblBUsqueda.Size = New System.Drawing.Size(861, 457)
        Me.tblBUsqueda.TabIndex = 0
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 227.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.btnBack, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.BtnActivateKeyboard, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.txtSearchProducts, 1, 0)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 1
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(855, 57)
        Me.TableLayoutPanel11.TabIndex = 7
        '
        'txtSearchProducts
        '
        Me.txtSearchProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearchProducts.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.txtSearchProducts.Location = New System.Drawing.Point(244, 3)
        Me.txtSearchProducts.Name = "txtSearchProducts"
        Me.txtSearchProducts.Size = New System.Drawing.Size(381, 43)
        Me.txtSearchProducts.TabIndex = 4
        '
        'DbBuscar
        '
        Me.DbBuscar.AllowUserToAddRows = False
        Me.DbBuscar.AllowUserToDeleteRows = False
        Me.DbBuscar.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DbBuscar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbBuscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbBuscar.Location = New System.Drawing.Point(3, 66)
        Me.DbBuscar.MultiSelect = False
        Me.DbBuscar.Name = "DbBuscar"
        Me.DbBuscar.ReadOnly = True
        Me.DbBuscar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbBuscar.Size = New System.Drawing.Size(855, 374)
        Me.DbBuscar.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(970, 469)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Finalizar Cuenta - Pagar"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.TbPay, 1, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(964, 463)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'TbPay
        '
        Me.TbPay.ColumnCount = 1
        Me.TbPay.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TbPay.Controls.Add(Me.TblPagos, 0, 3)
        Me.TbPay.Controls.Add(Me.TableLayoutPanel19, 0, 0)
        Me.TbPay.Controls.Add(Me.lblManda, 0, 2)
        Me.TbPay.Controls.Add(Me.TableLayoutPanel17, 0, 1)
        Me.TbPay.Controls.Add(Me.lblResoluc, 0, 4)
        Me.TbPay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbPay.Enabled = False
        Me.TbPay.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbPay.Location = New System.Drawing.Point(51, 3)
        Me.TbPay.Name = "TbPay"
        Me.TbPay.RowCount = 5
        Me.TbPay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TbPay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TbPay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TbPay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TbPay.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TbPay.Size = New System.Drawing.Size(861, 457)
        Me.TbPay.TabIndex = 0
        '
        'TblPagos
        '
        Me.TblPagos.BackColor = System.Drawing.Color.DimGray
        Me.TblPagos.ColumnCount = 1
        Me.TblPagos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblPagos.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TblPagos.Controls.Add(Me.DbPagos, 0, 1)
        Me.TblPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblPagos.Location = New System.Drawing.Point(3, 231)
        Me.TblPagos.Name = "TblPagos"
        Me.TblPagos.RowCount = 2
        Me.TblPagos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.TblPagos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblPagos.Size = New System.Drawing.Size(855, 203)
        Me.TblPagos.TabIndex = 229
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 323.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel12, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.BtnAddMedios, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(849, 111)
        Me.TableLayoutPanel5.TabIndex = 209
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl2, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LblPagadoE, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblFaltaE, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.LblPagadoEDIV, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LblFaltaEDIV, 2, 1)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(328, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(518, 105)
        Me.TableLayoutPanel12.TabIndex = 199
        '
        'Lbl2
        '
        Me.Lbl2.BackColor = System.Drawing.Color.Silver
        Me.Lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl2.Location = New System.Drawing.Point(3, 0)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(166, 52)
        Me.Lbl2.TabIndex = 240
        Me.Lbl2.Text = "Total medios"
        Me.Lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightGray
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 53)
        Me.Label9.TabIndex = 189
        Me.Label9.Text = "Falta"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPagadoE
        '
        Me.LblPagadoE.BackColor = System.Drawing.Color.Silver
        Me.LblPagadoE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoE.Location = New System.Drawing.Point(175, 0)
        Me.LblPagadoE.Name = "LblPagadoE"
        Me.LblPagadoE.Size = New System.Drawing.Size(166, 52)
        Me.LblPagadoE.TabIndex = 241
        Me.LblPagadoE.Text = "Bs. 0"
        Me.LblPagadoE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaltaE
        '
        Me.LblFaltaE.BackColor = System.Drawing.Color.LightGray
        Me.LblFaltaE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaE.Location = New System.Drawing.Point(175, 52)
        Me.LblFaltaE.Name = "LblFaltaE"
        Me.LblFaltaE.Size = New System.Drawing.Size(166, 53)
        Me.LblFaltaE.TabIndex = 0
        Me.LblFaltaE.Text = "Bs. 0"
        Me.LblFaltaE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPagadoEDIV
        '
        Me.LblPagadoEDIV.BackColor = System.Drawing.Color.Silver
        Me.LblPagadoEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPagadoEDIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPagadoEDIV.Location = New System.Drawing.Point(347, 0)
        Me.LblPagadoEDIV.Name = "LblPagadoEDIV"
        Me.LblPagadoEDIV.Size = New System.Drawing.Size(168, 52)
        Me.LblPagadoEDIV.TabIndex = 240
        Me.LblPagadoEDIV.Text = "USD$ 0"
        Me.LblPagadoEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaltaEDIV
        '
        Me.LblFaltaEDIV.BackColor = System.Drawing.Color.LightGray
        Me.LblFaltaEDIV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblFaltaEDIV.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaltaEDIV.Location = New System.Drawing.Point(347, 52)
        Me.LblFaltaEDIV.Name = "LblFaltaEDIV"
        Me.LblFaltaEDIV.Size = New System.Drawing.Size(168, 53)
        Me.LblFaltaEDIV.TabIndex = 190
        Me.LblFaltaEDIV.Text = "USD$ 0"
        Me.LblFaltaEDIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbPagos
        '
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbPagos.Location = New System.Drawing.Point(3, 120)
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.ReadOnly = True
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.Size = New System.Drawing.Size(849, 80)
        Me.DbPagos.TabIndex = 197
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 5
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.lblPayfinalDiv, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lblPayFinal, 3, 0)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 1
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(855, 71)
        Me.TableLayoutPanel19.TabIndex = 8
        '
        'lblPayfinalDiv
        '
        Me.lblPayfinalDiv.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel19.SetColumnSpan(Me.lblPayfinalDiv, 2)
        Me.lblPayfinalDiv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPayfinalDiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPayfinalDiv.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.lblPayfinalDiv.ForeColor = System.Drawing.Color.Navy
        Me.lblPayfinalDiv.Location = New System.Drawing.Point(8, 0)
        Me.lblPayfinalDiv.Name = "lblPayfinalDiv"
        Me.lblPayfinalDiv.Size = New System.Drawing.Size(418, 71)
        Me.lblPayfinalDiv.TabIndex = 229
        Me.lblPayfinalDiv.Text = "0"
        Me.lblPayfinalDiv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPayFinal
        '
        Me.lblPayFinal.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel19.SetColumnSpan(Me.lblPayFinal, 2)
        Me.lblPayFinal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPayFinal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPayFinal.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.lblPayFinal.ForeColor = System.Drawing.Color.Maroon
        Me.lblPayFinal.Location = New System.Drawing.Point(432, 0)
        Me.lblPayFinal.Name = "lblPayFinal"
        Me.lblPayFinal.Size = New System.Drawing.Size(420, 71)
        Me.lblPayFinal.TabIndex = 227
        Me.lblPayFinal.Text = "0"
        Me.lblPayFinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblManda
        '
        Me.lblManda.BackColor = System.Drawing.Color.Transparent
        Me.TbPay.SetColumnSpan(Me.lblManda, 2)
        Me.lblManda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblManda.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblManda.ForeColor = System.Drawing.Color.Maroon
        Me.lblManda.Location = New System.Drawing.Point(3, 174)
        Me.lblManda.Name = "lblManda"
        Me.lblManda.Size = New System.Drawing.Size(855, 54)
        Me.lblManda.TabIndex = 228
        Me.lblManda.Text = "Seleccione el medio de Pago, Luego pulse Pagar y Facturar"
        Me.lblManda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 3
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 266.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.BtnFacturar, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.btnBanc2, 1, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 80)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(855, 91)
        Me.TableLayoutPanel17.TabIndex = 6
        '
        'lblResoluc
        '
        Me.lblResoluc.AutoSize = True
        Me.lblResoluc.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblResoluc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblResoluc.Location = New System.Drawing.Point(3, 437)
        Me.lblResoluc.Name = "lblResoluc"
        Me.lblResoluc.Size = New System.Drawing.Size(49, 19)
        Me.lblResoluc.TabIndex = 230
        Me.lblResoluc.Text = "Label5"
        '
        'TableAllP
        '
        Me.TableAllP.ColumnCount = 1
        Me.TableAllP.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableAllP.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableAllP.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.TableAllP.Controls.Add(Me.TabMain, 0, 1)
        Me.TableAllP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableAllP.Location = New System.Drawing.Point(0, 0)
        Me.TableAllP.Name = "TableAllP"
        Me.TableAllP.RowCount = 3
        Me.TableAllP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableAllP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableAllP.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableAllP.Size = New System.Drawing.Size(984, 611)
        Me.TableAllP.TabIndex = 21
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableAllP.SetColumnSpan(Me.TableLayoutPanel1, 4)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblMesname, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTasaCool, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 559)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(978, 49)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'LblMesname
        '
        Me.LblMesname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMesname.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblMesname.ForeColor = System.Drawing.Color.Yellow
        Me.LblMesname.Location = New System.Drawing.Point(3, 0)
        Me.LblMesname.Name = "LblMesname"
        Me.LblMesname.Size = New System.Drawing.Size(189, 49)
        Me.LblMesname.TabIndex = 107
        Me.LblMesname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTasaCool
        '
        Me.lblTasaCool.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTasaCool, 3)
        Me.lblTasaCool.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTasaCool.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTasaCool.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTasaCool.ForeColor = System.Drawing.Color.Maroon
        Me.lblTasaCool.Location = New System.Drawing.Point(198, 0)
        Me.lblTasaCool.Name = "lblTasaCool"
        Me.lblTasaCool.Size = New System.Drawing.Size(579, 44)
        Me.lblTasaCool.TabIndex = 106
        Me.lblTasaCool.Text = "Tasa Cambio"
        Me.lblTasaCool.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 5
        Me.TableAllP.SetColumnSpan(Me.TableLayoutPanel16, 4)
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.lblDescartar, 4, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblPagar, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblBusqueda, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblCountIn, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblCustomer, 0, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(978, 45)
        Me.TableLayoutPanel16.TabIndex = 21
        '
        'lblDescartar
        '
        Me.lblDescartar.BackColor = System.Drawing.Color.DimGray
        Me.lblDescartar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDescartar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescartar.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescartar.ForeColor = System.Drawing.Color.White
        Me.lblDescartar.Location = New System.Drawing.Point(783, 0)
        Me.lblDescartar.Name = "lblDescartar"
        Me.lblDescartar.Size = New System.Drawing.Size(192, 45)
        Me.lblDescartar.TabIndex = 109
        Me.lblDescartar.Text = "Descartar"
        Me.lblDescartar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPagar
        '
        Me.lblPagar.BackColor = System.Drawing.Color.Black
        Me.lblPagar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPagar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPagar.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblPagar.ForeColor = System.Drawing.Color.White
        Me.lblPagar.Location = New System.Drawing.Point(588, 0)
        Me.lblPagar.Name = "lblPagar"
        Me.lblPagar.Size = New System.Drawing.Size(189, 45)
        Me.lblPagar.TabIndex = 108
        Me.lblPagar.Text = "Pagar"
        Me.lblPagar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBusqueda
        '
        Me.lblBusqueda.BackColor = System.Drawing.Color.DimGray
        Me.lblBusqueda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBusqueda.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblBusqueda.ForeColor = System.Drawing.Color.White
        Me.lblBusqueda.Location = New System.Drawing.Point(393, 0)
        Me.lblBusqueda.Name = "lblBusqueda"
        Me.lblBusqueda.Size = New System.Drawing.Size(189, 45)
        Me.lblBusqueda.TabIndex = 107
        Me.lblBusqueda.Text = "Buscar"
        Me.lblBusqueda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCountIn
        '
        Me.lblCountIn.BackColor = System.Drawing.Color.DimGray
        Me.lblCountIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCountIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCountIn.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCountIn.ForeColor = System.Drawing.Color.White
        Me.lblCountIn.Location = New System.Drawing.Point(198, 0)
        Me.lblCountIn.Name = "lblCountIn"
        Me.lblCountIn.Size = New System.Drawing.Size(189, 45)
        Me.lblCountIn.TabIndex = 106
        Me.lblCountIn.Text = "Cuenta"
        Me.lblCountIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustomer
        '
        Me.lblCustomer.BackColor = System.Drawing.Color.DimGray
        Me.lblCustomer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCustomer.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblCustomer.ForeColor = System.Drawing.Color.White
        Me.lblCustomer.Location = New System.Drawing.Point(3, 0)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(189, 45)
        Me.lblCustomer.TabIndex = 105
        Me.lblCustomer.Text = "Cliente"
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCuentaNumero
        '
        Me.lblCuentaNumero.AutoSize = True
        Me.lblCuentaNumero.BackColor = System.Drawing.Color.Yellow
        Me.lblCuentaNumero.Location = New System.Drawing.Point(382, 3)
        Me.lblCuentaNumero.Name = "lblCuentaNumero"
        Me.lblCuentaNumero.Size = New System.Drawing.Size(13, 13)
        Me.lblCuentaNumero.TabIndex = 408
        Me.lblCuentaNumero.Text = "0"
        Me.lblCuentaNumero.Visible = False
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pb1.Location = New System.Drawing.Point(3, 3)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(111, 24)
        Me.Pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pb1.TabIndex = 323
        Me.Pb1.TabStop = False
        '
        'PbStar
        '
        Me.PbStar.BackColor = System.Drawing.Color.Transparent
        Me.PbStar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PbStar.Image = CType(resources.GetObject("PbStar.Image"), System.Drawing.Image)
        Me.PbStar.Location = New System.Drawing.Point(83, 3)
        Me.PbStar.Name = "PbStar"
        Me.PbStar.Size = New System.Drawing.Size(25, 172)
        Me.PbStar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbStar.TabIndex = 323
        Me.PbStar.TabStop = False
        '
        'Plock
        '
        Me.Plock.BackgroundImage = CType(resources.GetObject("Plock.BackgroundImage"), System.Drawing.Image)
        Me.Plock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Location = New System.Drawing.Point(925, 282)
        Me.Plock.Name = "Plock"
        Me.Plock.Size = New System.Drawing.Size(46, 46)
        Me.Plock.TabIndex = 69
        Me.Plock.Visible = False
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbllinka.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.lbllinka.ForeColor = System.Drawing.Color.DimGray
        Me.lbllinka.Location = New System.Drawing.Point(0, 4)
        Me.lbllinka.Name = "lbllinka"
        Me.lbllinka.Size = New System.Drawing.Size(46, 42)
        Me.lbllinka.TabIndex = 0
        Me.lbllinka.Text = "Espere mientras se Imprime la Factura...."
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbsublime
        '
        Me.pbsublime.Image = CType(resources.GetObject("pbsublime.Image"), System.Drawing.Image)
        Me.pbsublime.Location = New System.Drawing.Point(127, 117)
        Me.pbsublime.Name = "pbsublime"
        Me.pbsublime.Size = New System.Drawing.Size(19, 35)
        Me.pbsublime.TabIndex = 323
        Me.pbsublime.TabStop = False
        Me.pbsublime.Visible = False
        '
        'BtnCrearNUevo
        '
        Me.BtnCrearNUevo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnCrearNUevo.Enabled = False
        Me.BtnCrearNUevo.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCrearNUevo.Image = My.Resources.Resources.group_add
        Me.BtnCrearNUevo.Location = New System.Drawing.Point(3, 164)
        Me.BtnCrearNUevo.Name = "BtnCrearNUevo"
        Me.BtnCrearNUevo.Size = New System.Drawing.Size(220, 56)
        Me.BtnCrearNUevo.TabIndex = 6
        Me.BtnCrearNUevo.Text = "Crear"
        Me.BtnCrearNUevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCrearNUevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCrearNUevo.UseVisualStyleBackColor = True
        '
        'BtnBUscar
        '
        Me.BtnBUscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnBUscar.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBUscar.Image = My.Resources.Resources.buscar
        Me.BtnBUscar.Location = New System.Drawing.Point(3, 59)
        Me.BtnBUscar.Name = "BtnBUscar"
        Me.BtnBUscar.Size = New System.Drawing.Size(220, 99)
        Me.BtnBUscar.TabIndex = 5
        Me.BtnBUscar.Text = "Buscar"
        Me.BtnBUscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBUscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtnBUscar.UseVisualStyleBackColor = True
        '
        'TlAdd
        '
        Me.TlAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlAdd.Enabled = False
        Me.TlAdd.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.TlAdd.Image = My.Resources.Resources.accept
        Me.TlAdd.Location = New System.Drawing.Point(517, 92)
        Me.TlAdd.Name = "TlAdd"
        Me.Tbl5.SetRowSpan(Me.TlAdd, 2)
        Me.TlAdd.Size = New System.Drawing.Size(163, 123)
        Me.TlAdd.TabIndex = 9
        Me.TlAdd.Text = "Incluir"
        Me.TlAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.TlAdd.UseVisualStyleBackColor = True
        '
        'pbImage1
        '
        Me.pbImage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbImage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbImage1.Location = New System.Drawing.Point(3, 41)
        Me.pbImage1.Name = "pbImage1"
        Me.Tbl5.SetRowSpan(Me.pbImage1, 3)
        Me.pbImage1.Size = New System.Drawing.Size(165, 174)
        Me.pbImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbImage1.TabIndex = 2
        Me.pbImage1.TabStop = False
        '
        'TlMenos
        '
        Me.TlMenos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlMenos.Enabled = False
        Me.TlMenos.Image = My.Resources.Resources.delete1
        Me.TlMenos.Location = New System.Drawing.Point(3, 3)
        Me.TlMenos.Name = "TlMenos"
        Me.TlMenos.Size = New System.Drawing.Size(80, 44)
        Me.TlMenos.TabIndex = 8
        Me.TlMenos.UseVisualStyleBackColor = True
        '
        'tlMas
        '
        Me.tlMas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlMas.Enabled = False
        Me.tlMas.Image = CType(resources.GetObject("tlMas.Image"), System.Drawing.Image)
        Me.tlMas.Location = New System.Drawing.Point(248, 3)
        Me.tlMas.Name = "tlMas"
        Me.tlMas.Size = New System.Drawing.Size(86, 44)
        Me.tlMas.TabIndex = 7
        Me.tlMas.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBack.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btnBack.Image = My.Resources.Resources.fback
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBack.Location = New System.Drawing.Point(3, 3)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(235, 51)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "Regresar"
        Me.btnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'BtnActivateKeyboard
        '
        Me.BtnActivateKeyboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnActivateKeyboard.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.BtnActivateKeyboard.Image = My.Resources.Resources.keyboard
        Me.BtnActivateKeyboard.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnActivateKeyboard.Location = New System.Drawing.Point(631, 3)
        Me.BtnActivateKeyboard.Name = "BtnActivateKeyboard"
        Me.BtnActivateKeyboard.Size = New System.Drawing.Size(221, 51)
        Me.BtnActivateKeyboard.TabIndex = 3
        Me.BtnActivateKeyboard.Text = "Teclado"
        Me.BtnActivateKeyboard.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.BtnActivateKeyboard.UseVisualStyleBackColor = True
        '
        'BtnAddMedios
        '
        Me.BtnAddMedios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnAddMedios.Enabled = False
        Me.BtnAddMedios.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAddMedios.ForeColor = System.Drawing.Color.Black
        Me.BtnAddMedios.Image = My.Resources.Resources.add
        Me.BtnAddMedios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAddMedios.Location = New System.Drawing.Point(3, 3)
        Me.BtnAddMedios.Name = "BtnAddMedios"
        Me.BtnAddMedios.Size = New System.Drawing.Size(317, 105)
        Me.BtnAddMedios.TabIndex = 188
        Me.BtnAddMedios.Text = "Incluir Pago"
        Me.BtnAddMedios.UseVisualStyleBackColor = True
        '
        'BtnFacturar
        '
        Me.BtnFacturar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnFacturar.Enabled = False
        Me.BtnFacturar.Font = New System.Drawing.Font("Segoe UI", 28.0!, System.Drawing.FontStyle.Bold)
        Me.BtnFacturar.Image = My.Resources.Resources.printer
        Me.BtnFacturar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnFacturar.Location = New System.Drawing.Point(316, 3)
        Me.BtnFacturar.Name = "BtnFacturar"
        Me.BtnFacturar.Size = New System.Drawing.Size(536, 85)
        Me.BtnFacturar.TabIndex = 3
        Me.BtnFacturar.Text = "Facturar"
        Me.BtnFacturar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFacturar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnFacturar.UseVisualStyleBackColor = True
        '
        'btnBanc2
        '
        Me.btnBanc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBanc2.Font = New System.Drawing.Font("Segoe UI", 20.0!, System.Drawing.FontStyle.Bold)
        Me.btnBanc2.Image = My.Resources.Resources.fback
        Me.btnBanc2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBanc2.Location = New System.Drawing.Point(50, 3)
        Me.btnBanc2.Name = "btnBanc2"
        Me.btnBanc2.Size = New System.Drawing.Size(260, 85)
        Me.btnBanc2.TabIndex = 4
        Me.btnBanc2.Text = "Regresar"
        Me.btnBanc2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBanc2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBanc2.UseVisualStyleBackColor = True
        '
        'lblidDisc
        '
        Me.lblidDisc.AutoSize = True
        Me.lblidDisc.BackColor = System.Drawing.Color.Yellow
        Me.lblidDisc.Location = New System.Drawing.Point(203, 73)
        Me.lblidDisc.Name = "lblidDisc"
        Me.lblidDisc.Size = New System.Drawing.Size(13, 13)
        Me.lblidDisc.TabIndex = 409
        Me.lblidDisc.Text = "0"
        Me.lblidDisc.Visible = False
        '
        'AutoPagoPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 611)
        Me.Controls.Add(Me.PnlWelcome)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableAllP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AutoPagoPedido"
        Me.Text = "Autopago - Estación para Clientes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tbl1.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Tbl5.ResumeLayout(False)
        Me.Tbl5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.DbItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblMainAll.ResumeLayout(False)
        Me.PnlWelcome.ResumeLayout(False)
        Me.TlMain.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dbx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMain.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TblCustomers.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TlNUmPad.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.tblBUsqueda.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.DbBuscar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TbPay.ResumeLayout(False)
        Me.TbPay.PerformLayout()
        Me.TblPagos.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableAllP.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        CType(Me.Pb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbStar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Plock.ResumeLayout(False)
        CType(Me.pbsublime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbImage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class BalStreCon
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BalStreCon))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PerfilDeDatos1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerfilDeDatos2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerfilDeDatos3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NuevoListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraerTodosLosProductosEnKGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorDepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorSubDepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorDepartamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProSubDepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblmoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlupateplu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.btndevoltodos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ListadoSimpeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDePLUDetalladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tldopwnplu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcrearacc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Dbhotkey = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblbal1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlupdatecom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlremove1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.lgetaccesfrom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprintplanilla = New System.Windows.Forms.ToolStripDropDownButton()
        Me.XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X16224ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlnewbalanza = New System.Windows.Forms.ToolStripButton()
        Me.tleditbal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlkillbalanzas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancelsave = New System.Windows.Forms.ToolStripButton()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblinforme = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpbalanza = New System.Windows.Forms.GroupBox()
        Me.cmbdecimal = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbubicacion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtipadd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbbalanzanumber = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblProfile = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Dbhotkey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.grpbalanza.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator19, Me.tlmonsel, Me.lblmoneda, Me.ToolStripSeparator18, Me.tlupateplu, Me.ToolStripSeparator1, Me.btndevol1, Me.btndevoltodos, Me.ToolStripButton3, Me.ToolStripSeparator8, Me.ToolStripButton10, Me.ToolStripSeparator2, Me.tldopwnplu, Me.ToolStripSeparator11, Me.tlcrearacc, Me.ToolStripSeparator3, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(765, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 212
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerfilDeDatos1ToolStripMenuItem, Me.PerfilDeDatos2ToolStripMenuItem, Me.PerfilDeDatos3ToolStripMenuItem})
        Me.ToolStripButton6.Image = Global.Hotel.My.Resources.Resources.lotesi
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        '
        'PerfilDeDatos1ToolStripMenuItem
        '
        Me.PerfilDeDatos1ToolStripMenuItem.Name = "PerfilDeDatos1ToolStripMenuItem"
        Me.PerfilDeDatos1ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PerfilDeDatos1ToolStripMenuItem.Text = "Perfil de Datos 1"
        '
        'PerfilDeDatos2ToolStripMenuItem
        '
        Me.PerfilDeDatos2ToolStripMenuItem.Name = "PerfilDeDatos2ToolStripMenuItem"
        Me.PerfilDeDatos2ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PerfilDeDatos2ToolStripMenuItem.Text = "Perfil de Datos 2"
        '
        'PerfilDeDatos3ToolStripMenuItem
        '
        Me.PerfilDeDatos3ToolStripMenuItem.Name = "PerfilDeDatos3ToolStripMenuItem"
        Me.PerfilDeDatos3ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PerfilDeDatos3ToolStripMenuItem.Text = "Perfil de Datos 3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoListadoToolStripMenuItem, Me.ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem, Me.TraerTodosLosProductosEnKGToolStripMenuItem, Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem, Me.UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem})
        Me.ToolStripButton4.Image = Global.Hotel.My.Resources.Resources.page_white
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton4.ToolTipText = "Nuevas Opciones"
        '
        'NuevoListadoToolStripMenuItem
        '
        Me.NuevoListadoToolStripMenuItem.Name = "NuevoListadoToolStripMenuItem"
        Me.NuevoListadoToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.NuevoListadoToolStripMenuItem.Text = "Listado en Blanco"
        '
        'ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem
        '
        Me.ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem.Name = "ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem"
        Me.ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.ListadoConTodosLosProductosEnKGYUNIToolStripMenuItem.Text = "Listado con todos los Productos"
        '
        'TraerTodosLosProductosEnKGToolStripMenuItem
        '
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosToolStripMenuItem, Me.PorDepartamentoToolStripMenuItem, Me.PorSubDepartamentoToolStripMenuItem})
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Name = "TraerTodosLosProductosEnKGToolStripMenuItem"
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Text = "Listado con todos los Productos en KG"
        '
        'TodosToolStripMenuItem
        '
        Me.TodosToolStripMenuItem.Name = "TodosToolStripMenuItem"
        Me.TodosToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.TodosToolStripMenuItem.Text = "Todos"
        '
        'PorDepartamentoToolStripMenuItem
        '
        Me.PorDepartamentoToolStripMenuItem.Name = "PorDepartamentoToolStripMenuItem"
        Me.PorDepartamentoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.PorDepartamentoToolStripMenuItem.Text = "Por Departamento"
        '
        'PorSubDepartamentoToolStripMenuItem
        '
        Me.PorSubDepartamentoToolStripMenuItem.Name = "PorSubDepartamentoToolStripMenuItem"
        Me.PorSubDepartamentoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.PorSubDepartamentoToolStripMenuItem.Text = "Por Sub Departamento"
        '
        'ListadoConTodosLosProductosEnUNIToolStripMenuItem
        '
        Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosToolStripMenuItem1, Me.PorDepartamentoToolStripMenuItem1, Me.ProSubDepartamentoToolStripMenuItem})
        Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem.Name = "ListadoConTodosLosProductosEnUNIToolStripMenuItem"
        Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.ListadoConTodosLosProductosEnUNIToolStripMenuItem.Text = "Listado con todos los Productos en UNI"
        '
        'TodosToolStripMenuItem1
        '
        Me.TodosToolStripMenuItem1.Name = "TodosToolStripMenuItem1"
        Me.TodosToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.TodosToolStripMenuItem1.Text = "Todos"
        '
        'PorDepartamentoToolStripMenuItem1
        '
        Me.PorDepartamentoToolStripMenuItem1.Name = "PorDepartamentoToolStripMenuItem1"
        Me.PorDepartamentoToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.PorDepartamentoToolStripMenuItem1.Text = "Por Departamento"
        '
        'ProSubDepartamentoToolStripMenuItem
        '
        Me.ProSubDepartamentoToolStripMenuItem.Name = "ProSubDepartamentoToolStripMenuItem"
        Me.ProSubDepartamentoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ProSubDepartamentoToolStripMenuItem.Text = "Pro Sub Departamento"
        '
        'UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem
        '
        Me.UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem.Name = "UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem"
        Me.UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem.Size = New System.Drawing.Size(318, 22)
        Me.UltimaPlantillaDeProductosEnviadosABalanzasToolStripMenuItem.Text = "Ultimo listado de productos Enviado a Balanzas"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = Global.Hotel.My.Resources.Resources.buscar
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Buscar Productos para Agregar"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 39)
        '
        'tlmonsel
        '
        Me.tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.tlmonsel.Image = Global.Hotel.My.Resources.Resources.cash
        Me.tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmonsel.Name = "tlmonsel"
        Me.tlmonsel.Size = New System.Drawing.Size(45, 36)
        Me.tlmonsel.ToolTipText = "Opciones de Busqueda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Size = New System.Drawing.Size(89, 22)
        Me.tlmonea.Text = "m1"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Size = New System.Drawing.Size(89, 22)
        Me.tlmoneb.Text = "m2"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Size = New System.Drawing.Size(89, 22)
        Me.tlmonec.Text = "m3"
        '
        'lblmoneda
        '
        Me.lblmoneda.BackColor = System.Drawing.Color.Transparent
        Me.lblmoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblmoneda.ForeColor = System.Drawing.Color.Maroon
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(28, 36)
        Me.lblmoneda.Text = "Bs."
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 39)
        '
        'tlupateplu
        '
        Me.tlupateplu.Image = Global.Hotel.My.Resources.Resources.control_repeat
        Me.tlupateplu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupateplu.Name = "tlupateplu"
        Me.tlupateplu.Size = New System.Drawing.Size(36, 36)
        Me.tlupateplu.ToolTipText = "Actualizar Lista de Productos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btndevol1
        '
        Me.btndevol1.Enabled = False
        Me.btndevol1.Image = Global.Hotel.My.Resources.Resources.delete1
        Me.btndevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevol1.Name = "btndevol1"
        Me.btndevol1.Size = New System.Drawing.Size(36, 36)
        Me.btndevol1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'btndevoltodos
        '
        Me.btndevoltodos.Image = Global.Hotel.My.Resources.Resources.deleteii
        Me.btndevoltodos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevoltodos.Name = "btndevoltodos"
        Me.btndevoltodos.Size = New System.Drawing.Size(36, 36)
        Me.btndevoltodos.ToolTipText = "Quitar Todos los Productos"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoSimpeToolStripMenuItem, Me.ListadoDePLUDetalladosToolStripMenuItem})
        Me.ToolStripButton3.Image = Global.Hotel.My.Resources.Resources.arrow_switch
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton3.ToolTipText = "Exportar Listado de PLU Actuales"
        '
        'ListadoSimpeToolStripMenuItem
        '
        Me.ListadoSimpeToolStripMenuItem.Name = "ListadoSimpeToolStripMenuItem"
        Me.ListadoSimpeToolStripMenuItem.Size = New System.Drawing.Size(341, 22)
        Me.ListadoSimpeToolStripMenuItem.Text = "Listado de Productos"
        '
        'ListadoDePLUDetalladosToolStripMenuItem
        '
        Me.ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        Me.ListadoDePLUDetalladosToolStripMenuItem.Name = "ListadoDePLUDetalladosToolStripMenuItem"
        Me.ListadoDePLUDetalladosToolStripMenuItem.Size = New System.Drawing.Size(341, 22)
        Me.ListadoDePLUDetalladosToolStripMenuItem.Text = "Listado de PLU para administrar en la Balanza Actual"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = Global.Hotel.My.Resources.Resources.code_price
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(130, 36)
        Me.ToolStripButton10.Text = "Enviar a Balanzas"
        Me.ToolStripButton10.ToolTipText = "Envia los productos a las balanzas"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tldopwnplu
        '
        Me.tldopwnplu.Image = Global.Hotel.My.Resources.Resources.arrow_down
        Me.tldopwnplu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldopwnplu.Name = "tldopwnplu"
        Me.tldopwnplu.Size = New System.Drawing.Size(36, 36)
        Me.tldopwnplu.ToolTipText = "Descargar Listado de PLU desde la Balanza"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'tlcrearacc
        '
        Me.tlcrearacc.Enabled = False
        Me.tlcrearacc.Image = Global.Hotel.My.Resources.Resources.table
        Me.tlcrearacc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcrearacc.Name = "tlcrearacc"
        Me.tlcrearacc.Size = New System.Drawing.Size(122, 36)
        Me.tlcrearacc.Text = "Agregar Acceso"
        Me.tlcrearacc.ToolTipText = "Vicula el producto selecionado como Accesos directos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.Hotel.My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 448)
        Me.TabControl1.TabIndex = 213
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(757, 418)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Productos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Dbhotkey, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(751, 412)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Dbhotkey
        '
        Me.Dbhotkey.AllowUserToAddRows = False
        Me.Dbhotkey.AllowUserToDeleteRows = False
        Me.Dbhotkey.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbhotkey.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.Dbhotkey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbhotkey.Location = New System.Drawing.Point(3, 311)
        Me.Dbhotkey.MultiSelect = False
        Me.Dbhotkey.Name = "Dbhotkey"
        Me.Dbhotkey.ReadOnly = True
        Me.Dbhotkey.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbhotkey.Size = New System.Drawing.Size(745, 98)
        Me.Dbhotkey.TabIndex = 11
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 33)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(745, 200)
        Me.Db1.TabIndex = 7
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblbal1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(745, 24)
        Me.Panel2.TabIndex = 9
        '
        'lblbal1
        '
        Me.lblbal1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblbal1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblbal1.ForeColor = System.Drawing.Color.Maroon
        Me.lblbal1.Location = New System.Drawing.Point(300, 0)
        Me.lblbal1.Name = "lblbal1"
        Me.lblbal1.Size = New System.Drawing.Size(445, 17)
        Me.lblbal1.TabIndex = 9
        Me.lblbal1.Text = "Sin Balanza seleccionada"
        Me.lblbal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(300, 24)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Listado de Productos a Registrar en Balanza"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 239)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(745, 66)
        Me.Panel3.TabIndex = 10
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripDropDownButton1, Me.tlupdatecom, Me.ToolStripSeparator5, Me.tlremove1, Me.ToolStripButton9, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.lgetaccesfrom, Me.ToolStripSeparator9, Me.ToolStripButton13, Me.ToolStripSeparator10, Me.tlprintplanilla})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 20)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(745, 39)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 213
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Image = Global.Hotel.My.Resources.Resources.page_white
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripDropDownButton1.ToolTipText = "Nuevas Opciones"
        '
        'tlupdatecom
        '
        Me.tlupdatecom.Image = Global.Hotel.My.Resources.Resources.control_repeat
        Me.tlupdatecom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupdatecom.Name = "tlupdatecom"
        Me.tlupdatecom.Size = New System.Drawing.Size(36, 36)
        Me.tlupdatecom.ToolTipText = "Actualizar Lista de Accesos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlremove1
        '
        Me.tlremove1.Enabled = False
        Me.tlremove1.Image = Global.Hotel.My.Resources.Resources.delete1
        Me.tlremove1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremove1.Name = "tlremove1"
        Me.tlremove1.Size = New System.Drawing.Size(36, 36)
        Me.tlremove1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = Global.Hotel.My.Resources.Resources.deleteii
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Quitar Todos los Productos"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.Hotel.My.Resources.Resources.arrow_switch
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Exportar Listado de Acceso"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'lgetaccesfrom
        '
        Me.lgetaccesfrom.Enabled = False
        Me.lgetaccesfrom.Image = Global.Hotel.My.Resources.Resources.table
        Me.lgetaccesfrom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lgetaccesfrom.Name = "lgetaccesfrom"
        Me.lgetaccesfrom.Size = New System.Drawing.Size(120, 36)
        Me.lgetaccesfrom.Text = "Obtener desde"
        Me.lgetaccesfrom.ToolTipText = "Obtener los Accesos directos desde Balanza"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = Global.Hotel.My.Resources.Resources.code_price
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(120, 36)
        Me.ToolStripButton13.Text = "Enviar Accesos "
        Me.ToolStripButton13.ToolTipText = "Envia los Accesos directos de Balanza"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'tlprintplanilla
        '
        Me.tlprintplanilla.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XToolStripMenuItem, Me.X16224ToolStripMenuItem})
        Me.tlprintplanilla.Image = Global.Hotel.My.Resources.Resources.printer_empty
        Me.tlprintplanilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprintplanilla.Name = "tlprintplanilla"
        Me.tlprintplanilla.Size = New System.Drawing.Size(138, 36)
        Me.tlprintplanilla.Text = "Imprimir Plantilla"
        Me.tlprintplanilla.ToolTipText = "Imprimir Plantilla"
        '
        'XToolStripMenuItem
        '
        Me.XToolStripMenuItem.Name = "XToolStripMenuItem"
        Me.XToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.XToolStripMenuItem.Text = "14 x 8 (112)"
        '
        'X16224ToolStripMenuItem
        '
        Me.X16224ToolStripMenuItem.Name = "X16224ToolStripMenuItem"
        Me.X16224ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.X16224ToolStripMenuItem.Text = "14 x 16 (224)"
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(745, 20)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Lista de Accesos Directos en Balanza a Registrar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(757, 418)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuración de Balanzas"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Db2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 178.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(751, 412)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(3, 392)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Balanza Modelo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Db2
        '
        Me.Db2.AllowUserToAddRows = False
        Me.Db2.AllowUserToDeleteRows = False
        Me.Db2.BackgroundColor = System.Drawing.Color.White
        Me.Db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.Db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db2.GridColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Db2.Location = New System.Drawing.Point(3, 181)
        Me.Db2.MultiSelect = False
        Me.Db2.Name = "Db2"
        Me.Db2.ReadOnly = True
        Me.Db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db2.Size = New System.Drawing.Size(745, 208)
        Me.Db2.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        Me.Panel1.Controls.Add(Me.lblinforme)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.grpbalanza)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 172)
        Me.Panel1.TabIndex = 9
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator12, Me.tlnewbalanza, Me.tleditbal, Me.ToolStripSeparator13, Me.tlkillbalanzas, Me.ToolStripSeparator14, Me.ToolStripSeparator15, Me.ToolStripSeparator16, Me.tlcancelsave, Me.tlsave, Me.ToolStripSeparator17})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(745, 39)
        Me.ToolStrip3.Stretch = True
        Me.ToolStrip3.TabIndex = 213
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'tlnewbalanza
        '
        Me.tlnewbalanza.Image = Global.Hotel.My.Resources.Resources.page_white
        Me.tlnewbalanza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnewbalanza.Name = "tlnewbalanza"
        Me.tlnewbalanza.Size = New System.Drawing.Size(36, 36)
        Me.tlnewbalanza.ToolTipText = "Nueva Balanza"
        '
        'tleditbal
        '
        Me.tleditbal.Enabled = False
        Me.tleditbal.Image = Global.Hotel.My.Resources.Resources.style_edit
        Me.tleditbal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tleditbal.Name = "tleditbal"
        Me.tleditbal.Size = New System.Drawing.Size(36, 36)
        Me.tleditbal.ToolTipText = "Editar Balanza Seleccionada"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 39)
        '
        'tlkillbalanzas
        '
        Me.tlkillbalanzas.Enabled = False
        Me.tlkillbalanzas.Image = Global.Hotel.My.Resources.Resources.cross
        Me.tlkillbalanzas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkillbalanzas.Name = "tlkillbalanzas"
        Me.tlkillbalanzas.Size = New System.Drawing.Size(36, 36)
        Me.tlkillbalanzas.ToolTipText = "Eliminar todas las balanzas"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancelsave
        '
        Me.tlcancelsave.Enabled = False
        Me.tlcancelsave.Image = Global.Hotel.My.Resources.Resources.diskcancel
        Me.tlcancelsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancelsave.Name = "tlcancelsave"
        Me.tlcancelsave.Size = New System.Drawing.Size(36, 36)
        Me.tlcancelsave.ToolTipText = "Cancelar cambios"
        '
        'tlsave
        '
        Me.tlsave.Enabled = False
        Me.tlsave.Image = Global.Hotel.My.Resources.Resources.disk
        Me.tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsave.Name = "tlsave"
        Me.tlsave.Size = New System.Drawing.Size(36, 36)
        Me.tlsave.ToolTipText = "Almacenar cambios"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 39)
        '
        'lblinforme
        '
        Me.lblinforme.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblinforme.Location = New System.Drawing.Point(11, 146)
        Me.lblinforme.Name = "lblinforme"
        Me.lblinforme.Size = New System.Drawing.Size(727, 28)
        Me.lblinforme.TabIndex = 7
        Me.lblinforme.Text = "Información de Balanzas"
        Me.lblinforme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Listado de Balanzas Registradas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpbalanza
        '
        Me.grpbalanza.Controls.Add(Me.cmbdecimal)
        Me.grpbalanza.Controls.Add(Me.Label8)
        Me.grpbalanza.Controls.Add(Me.cmbubicacion)
        Me.grpbalanza.Controls.Add(Me.Label3)
        Me.grpbalanza.Controls.Add(Me.txtipadd)
        Me.grpbalanza.Controls.Add(Me.Label2)
        Me.grpbalanza.Controls.Add(Me.cmbbalanzanumber)
        Me.grpbalanza.Controls.Add(Me.Label1)
        Me.grpbalanza.Enabled = False
        Me.grpbalanza.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpbalanza.Location = New System.Drawing.Point(3, 42)
        Me.grpbalanza.Name = "grpbalanza"
        Me.grpbalanza.Size = New System.Drawing.Size(732, 81)
        Me.grpbalanza.TabIndex = 1
        Me.grpbalanza.TabStop = False
        Me.grpbalanza.Text = "Datos de Balanza"
        '
        'cmbdecimal
        '
        Me.cmbdecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdecimal.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbdecimal.FormattingEnabled = True
        Me.cmbdecimal.Location = New System.Drawing.Point(491, 22)
        Me.cmbdecimal.Name = "cmbdecimal"
        Me.cmbdecimal.Size = New System.Drawing.Size(226, 25)
        Me.cmbdecimal.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(365, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 20)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Otras configuraciones"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbubicacion
        '
        Me.cmbubicacion.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbubicacion.FormattingEnabled = True
        Me.cmbubicacion.Location = New System.Drawing.Point(112, 49)
        Me.cmbubicacion.Name = "cmbubicacion"
        Me.cmbubicacion.Size = New System.Drawing.Size(247, 25)
        Me.cmbubicacion.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ubicación (dir)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtipadd
        '
        Me.txtipadd.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtipadd.Location = New System.Drawing.Point(491, 49)
        Me.txtipadd.Name = "txtipadd"
        Me.txtipadd.Size = New System.Drawing.Size(146, 25)
        Me.txtipadd.TabIndex = 3
        Me.txtipadd.Text = "192.168.1.87"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(385, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dirección IP"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbbalanzanumber
        '
        Me.cmbbalanzanumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbalanzanumber.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbbalanzanumber.FormattingEnabled = True
        Me.cmbbalanzanumber.Location = New System.Drawing.Point(112, 22)
        Me.cmbbalanzanumber.Name = "cmbbalanzanumber"
        Me.cmbbalanzanumber.Size = New System.Drawing.Size(247, 25)
        Me.cmbbalanzanumber.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Balanza Modelo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblProfile
        '
        Me.LblProfile.BackColor = System.Drawing.Color.SeaGreen
        Me.LblProfile.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblProfile.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProfile.ForeColor = System.Drawing.Color.Yellow
        Me.LblProfile.Location = New System.Drawing.Point(0, 39)
        Me.LblProfile.Name = "LblProfile"
        Me.LblProfile.Size = New System.Drawing.Size(765, 24)
        Me.LblProfile.TabIndex = 214
        Me.LblProfile.Tag = "0"
        Me.LblProfile.Text = "Sin Perfil"
        Me.LblProfile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalStreCon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 511)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LblProfile)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BalStreCon"
        Me.Text = "BalStreCon"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.Dbhotkey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.Db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.grpbalanza.ResumeLayout(False)
        Me.grpbalanza.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

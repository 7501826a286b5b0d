<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Busqueda
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Busqueda))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaDeImpresiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OcultarColumnasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DejarPredefinidaLaBusquedaPorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcultarColumnasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblsel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.label48 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CódigoF2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubDepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescripciónToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueContengaLaPalabraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeProductoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstanteríaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusquedaExtensivaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepSubdepDescToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MostrarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblopcionbuscar = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlkill = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarSoloProductosComprometidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblfiltro = New System.Windows.Forms.ToolStripLabel()
        Me.tlmonsel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmonea = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmoneb = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmonec = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblmoneda = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlSeeSucursal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tladd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblrightb = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmstr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuseerep2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuseerep1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.cmstr.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(712, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorToolStripMenuItem, Me.ExportarToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.VistaPreviaDeImpresiónToolStripMenuItem, Me.ToolStripSeparator1, Me.OcultarColumnasToolStripMenuItem, Me.ToolStripSeparator6, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'BuscarPorToolStripMenuItem
        '
        Me.BuscarPorToolStripMenuItem.Name = "BuscarPorToolStripMenuItem"
        Me.BuscarPorToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPorToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.BuscarPorToolStripMenuItem.Text = "Cambiar Tipo de Busqueda Por"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ExportarToolStripMenuItem.Text = "&Exportar"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ImprimirToolStripMenuItem.Text = "&Imprimir"
        '
        'VistaPreviaDeImpresiónToolStripMenuItem
        '
        Me.VistaPreviaDeImpresiónToolStripMenuItem.Name = "VistaPreviaDeImpresiónToolStripMenuItem"
        Me.VistaPreviaDeImpresiónToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.VistaPreviaDeImpresiónToolStripMenuItem.Text = "Vista Previa de Impresión"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(253, 6)
        '
        'OcultarColumnasToolStripMenuItem
        '
        Me.OcultarColumnasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DejarPredefinidaLaBusquedaPorToolStripMenuItem, Me.OcultarColumnasToolStripMenuItem1})
        Me.OcultarColumnasToolStripMenuItem.Name = "OcultarColumnasToolStripMenuItem"
        Me.OcultarColumnasToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.OcultarColumnasToolStripMenuItem.Text = "Configurar"
        '
        'DejarPredefinidaLaBusquedaPorToolStripMenuItem
        '
        Me.DejarPredefinidaLaBusquedaPorToolStripMenuItem.Name = "DejarPredefinidaLaBusquedaPorToolStripMenuItem"
        Me.DejarPredefinidaLaBusquedaPorToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.DejarPredefinidaLaBusquedaPorToolStripMenuItem.Text = "Predeterminar Busqueda"
        '
        'OcultarColumnasToolStripMenuItem1
        '
        Me.OcultarColumnasToolStripMenuItem1.Name = "OcultarColumnasToolStripMenuItem1"
        Me.OcultarColumnasToolStripMenuItem1.Size = New System.Drawing.Size(212, 22)
        Me.OcultarColumnasToolStripMenuItem1.Text = "Mostrar/ocultar columnas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(253, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.GridColor = System.Drawing.SystemColors.Control
        Me.db1.Location = New System.Drawing.Point(3, 101)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(706, 239)
        Me.db1.TabIndex = 2
        '
        'Column1
        '
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(220, 2)
        Me.TextBox1.MaxLength = 70
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(249, 25)
        Me.TextBox1.TabIndex = 1
        '
        'lblsel
        '
        Me.lblsel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblsel.Location = New System.Drawing.Point(476, 32)
        Me.lblsel.Name = "lblsel"
        Me.lblsel.Size = New System.Drawing.Size(49, 13)
        Me.lblsel.TabIndex = 25
        Me.lblsel.Visible = False
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 343)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(706, 19)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "1555 productos encontrados"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(712, 393)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.label48, Me.lblopcionbuscar, Me.ToolStripSeparator5, Me.tlkill, Me.lblfiltro, Me.tlmonsel, Me.lblmoneda, Me.ToolStripSeparator3, Me.TlSeeSucursal, Me.ToolStripSeparator7, Me.Tladd, Me.ToolStripSeparator2, Me.ToolStripButton8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(712, 41)
        Me.ToolStrip1.TabIndex = 209
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'label48
        '
        Me.label48.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CódigoF2ToolStripMenuItem, Me.DepartamentoToolStripMenuItem, Me.SubDepartamentoToolStripMenuItem, Me.DescripciónToolStripMenuItem1, Me.QueContengaLaPalabraToolStripMenuItem1, Me.ExtrasToolStripMenuItem1, Me.ProveedorToolStripMenuItem1, Me.TipoDeProductoToolStripMenuItem1, Me.EstanteríaToolStripMenuItem, Me.BusquedaExtensivaToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator4, Me.MostrarTodosToolStripMenuItem})
        Me.label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(76, 38)
        Me.label48.Text = "Buscar por"
        '
        'CódigoF2ToolStripMenuItem
        '
        Me.CódigoF2ToolStripMenuItem.Name = "CódigoF2ToolStripMenuItem"
        Me.CódigoF2ToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.CódigoF2ToolStripMenuItem.Text = "Código"
        '
        'DepartamentoToolStripMenuItem
        '
        Me.DepartamentoToolStripMenuItem.Name = "DepartamentoToolStripMenuItem"
        Me.DepartamentoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DepartamentoToolStripMenuItem.Text = "Departamento"
        '
        'SubDepartamentoToolStripMenuItem
        '
        Me.SubDepartamentoToolStripMenuItem.Name = "SubDepartamentoToolStripMenuItem"
        Me.SubDepartamentoToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SubDepartamentoToolStripMenuItem.Text = "Sub-Departamento"
        '
        'DescripciónToolStripMenuItem1
        '
        Me.DescripciónToolStripMenuItem1.Name = "DescripciónToolStripMenuItem1"
        Me.DescripciónToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.DescripciónToolStripMenuItem1.Text = "Descripción"
        '
        'QueContengaLaPalabraToolStripMenuItem1
        '
        Me.QueContengaLaPalabraToolStripMenuItem1.Name = "QueContengaLaPalabraToolStripMenuItem1"
        Me.QueContengaLaPalabraToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.QueContengaLaPalabraToolStripMenuItem1.Text = "Que Contenga la palabra"
        '
        'ExtrasToolStripMenuItem1
        '
        Me.ExtrasToolStripMenuItem1.Name = "ExtrasToolStripMenuItem1"
        Me.ExtrasToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.ExtrasToolStripMenuItem1.Text = "Extras"
        '
        'ProveedorToolStripMenuItem1
        '
        Me.ProveedorToolStripMenuItem1.Name = "ProveedorToolStripMenuItem1"
        Me.ProveedorToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.ProveedorToolStripMenuItem1.Text = "Proveedor"
        '
        'TipoDeProductoToolStripMenuItem1
        '
        Me.TipoDeProductoToolStripMenuItem1.Name = "TipoDeProductoToolStripMenuItem1"
        Me.TipoDeProductoToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.TipoDeProductoToolStripMenuItem1.Text = "Tipo de producto"
        '
        'EstanteríaToolStripMenuItem
        '
        Me.EstanteríaToolStripMenuItem.Name = "EstanteríaToolStripMenuItem"
        Me.EstanteríaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EstanteríaToolStripMenuItem.Text = "Estantería"
        '
        'BusquedaExtensivaToolStripMenuItem
        '
        Me.BusquedaExtensivaToolStripMenuItem.Name = "BusquedaExtensivaToolStripMenuItem"
        Me.BusquedaExtensivaToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.BusquedaExtensivaToolStripMenuItem.Text = "Descripción extensiva"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DepSubdepDescToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripMenuItem1.Text = "Busqueda Combinada"
        '
        'DepSubdepDescToolStripMenuItem
        '
        Me.DepSubdepDescToolStripMenuItem.Name = "DepSubdepDescToolStripMenuItem"
        Me.DepSubdepDescToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.DepSubdepDescToolStripMenuItem.Text = "Descripción+Dpto+SubDpto+Marca"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(202, 6)
        '
        'MostrarTodosToolStripMenuItem
        '
        Me.MostrarTodosToolStripMenuItem.Name = "MostrarTodosToolStripMenuItem"
        Me.MostrarTodosToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.MostrarTodosToolStripMenuItem.Text = "Mostrar Todos"
        '
        'lblopcionbuscar
        '
        Me.lblopcionbuscar.BackColor = System.Drawing.Color.Transparent
        Me.lblopcionbuscar.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopcionbuscar.Name = "lblopcionbuscar"
        Me.lblopcionbuscar.Size = New System.Drawing.Size(80, 38)
        Me.lblopcionbuscar.Text = "Productos"
        Me.lblopcionbuscar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 41)
        '
        'tlkill
        '
        Me.tlkill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem, Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem, Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1, Me.MostrarSoloProductosComprometidosToolStripMenuItem})
        Me.tlkill.Image = My.Resources.Resources.application_form_magnify
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(45, 38)
        Me.tlkill.ToolTipText = "Opciones de Busqueda"
        '
        'EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem
        '
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Name = "EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem"
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Text = "No Filtrar"
        '
        'EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem
        '
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Name = "EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem"
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Text = "Mostrar solo productos con Existencias"
        '
        'EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1
        '
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Name = "EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1"
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Size = New System.Drawing.Size(287, 22)
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Text = "Mostrar solo Productos Agotados"
        '
        'MostrarSoloProductosComprometidosToolStripMenuItem
        '
        Me.MostrarSoloProductosComprometidosToolStripMenuItem.Name = "MostrarSoloProductosComprometidosToolStripMenuItem"
        Me.MostrarSoloProductosComprometidosToolStripMenuItem.Size = New System.Drawing.Size(287, 22)
        Me.MostrarSoloProductosComprometidosToolStripMenuItem.Text = "Mostrar solo Productos Comprometidos"
        '
        'lblfiltro
        '
        Me.lblfiltro.BackColor = System.Drawing.Color.Transparent
        Me.lblfiltro.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblfiltro.ForeColor = System.Drawing.Color.Maroon
        Me.lblfiltro.Name = "lblfiltro"
        Me.lblfiltro.Size = New System.Drawing.Size(73, 38)
        Me.lblfiltro.Text = "No Filtrar"
        Me.lblfiltro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tlmonsel
        '
        Me.tlmonsel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmonea, Me.tlmoneb, Me.tlmonec})
        Me.tlmonsel.Image = My.Resources.Resources.cash
        Me.tlmonsel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmonsel.Name = "tlmonsel"
        Me.tlmonsel.Size = New System.Drawing.Size(45, 38)
        Me.tlmonsel.ToolTipText = "Opciones de Busqueda"
        '
        'tlmonea
        '
        Me.tlmonea.Name = "tlmonea"
        Me.tlmonea.Size = New System.Drawing.Size(91, 22)
        Me.tlmonea.Text = "m1"
        '
        'tlmoneb
        '
        Me.tlmoneb.Name = "tlmoneb"
        Me.tlmoneb.Size = New System.Drawing.Size(91, 22)
        Me.tlmoneb.Text = "m2"
        '
        'tlmonec
        '
        Me.tlmonec.Name = "tlmonec"
        Me.tlmonec.Size = New System.Drawing.Size(91, 22)
        Me.tlmonec.Text = "m3"
        '
        'lblmoneda
        '
        Me.lblmoneda.BackColor = System.Drawing.Color.Transparent
        Me.lblmoneda.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblmoneda.ForeColor = System.Drawing.Color.Maroon
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(28, 38)
        Me.lblmoneda.Text = "Bs."
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 41)
        '
        'TlSeeSucursal
        '
        Me.TlSeeSucursal.Enabled = False
        Me.TlSeeSucursal.Image = My.Resources.Resources.preview
        Me.TlSeeSucursal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlSeeSucursal.Name = "TlSeeSucursal"
        Me.TlSeeSucursal.Size = New System.Drawing.Size(36, 38)
        Me.TlSeeSucursal.ToolTipText = "Ver Producto en Sucursales o empresas filiales"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 41)
        '
        'Tladd
        '
        Me.Tladd.Enabled = False
        Me.Tladd.Image = My.Resources.Resources.accept
        Me.Tladd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tladd.Name = "Tladd"
        Me.Tladd.Size = New System.Drawing.Size(103, 38)
        Me.Tladd.Text = "Seleccionar"
        Me.Tladd.ToolTipText = "Agregar el producto seleccionado"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.door_out
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(65, 38)
        Me.ToolStripButton8.Text = "Salir"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 367)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(706, 23)
        Me.TableLayoutPanel2.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGreen
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(531, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 23)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Contornos"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(355, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 23)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Materia Prima"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 23)
        Me.Label5.TabIndex = 119
        Me.Label5.Text = "Productos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(179, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 23)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "Productos Compuestos"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Teal
        Me.Panel3.Controls.Add(Me.lblrightb)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.lblsel)
        Me.Panel3.Controls.Add(Me.lblllamada)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 44)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(706, 51)
        Me.Panel3.TabIndex = 17
        '
        'lblrightb
        '
        Me.lblrightb.AutoSize = True
        Me.lblrightb.BackColor = System.Drawing.Color.Transparent
        Me.lblrightb.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblrightb.ForeColor = System.Drawing.Color.Chartreuse
        Me.lblrightb.Location = New System.Drawing.Point(442, 32)
        Me.lblrightb.Name = "lblrightb"
        Me.lblrightb.Size = New System.Drawing.Size(249, 15)
        Me.lblrightb.TabIndex = 119
        Me.lblrightb.Text = "Más Información botón derecho sobre el Item"
        Me.lblrightb.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.LightGray
        Me.Label10.Location = New System.Drawing.Point(9, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(311, 17)
        Me.Label10.TabIndex = 118
        Me.Label10.Text = "Para otras opciones de busqueda pulse: Buscar por"
        '
        'lblllamada
        '
        Me.lblllamada.AutoSize = True
        Me.lblllamada.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblllamada.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblllamada.ForeColor = System.Drawing.Color.Yellow
        Me.lblllamada.Location = New System.Drawing.Point(616, 4)
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Size = New System.Drawing.Size(81, 20)
        Me.lblllamada.TabIndex = 13
        Me.lblllamada.Text = "Inventario"
        Me.lblllamada.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(475, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(153, 19)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Luego presione Enter."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Teal
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.Location = New System.Drawing.Point(3, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(211, 25)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Escriba Aqui para buscar"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmstr
        '
        Me.cmstr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerImagenDeProductoToolStripMenuItem, Me.mnuseerep1, Me.mnuseerep2})
        Me.cmstr.Name = "cmstr"
        Me.cmstr.Size = New System.Drawing.Size(306, 92)
        '
        'VerImagenDeProductoToolStripMenuItem
        '
        Me.VerImagenDeProductoToolStripMenuItem.Name = "VerImagenDeProductoToolStripMenuItem"
        Me.VerImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.VerImagenDeProductoToolStripMenuItem.Text = "Ver Imagen de Producto"
        '
        'mnuseerep2
        '
        Me.mnuseerep2.Name = "mnuseerep2"
        Me.mnuseerep2.Size = New System.Drawing.Size(305, 22)
        Me.mnuseerep2.Text = "Ver Movimiento de Producto (Año Anterior)"
        '
        'mnuseerep1
        '
        Me.mnuseerep1.Name = "mnuseerep1"
        Me.mnuseerep1.Size = New System.Drawing.Size(305, 22)
        Me.mnuseerep1.Text = "Ver Movimiento de Producto (Año Actual)"
        '
        'Busqueda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(712, 417)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Busqueda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar Productos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.cmstr.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BuscarPorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmstr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VerImagenDeProductoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblllamada As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents VistaPreviaDeImpresiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblsel As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblopcionbuscar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlkill As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MostrarSoloProductosComprometidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblfiltro As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlmonsel As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tlmonea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmoneb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlmonec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblmoneda As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tladd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents label48 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CódigoF2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescripciónToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QueContengaLaPalabraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProveedorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoDeProductoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MostrarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblrightb As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OcultarColumnasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DejarPredefinidaLaBusquedaPorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OcultarColumnasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuseerep2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuseerep1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusquedaExtensivaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepSubdepDescToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstanteríaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubDepartamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlSeeSucursal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
End Class

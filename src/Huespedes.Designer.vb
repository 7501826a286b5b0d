<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Huespedes
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Huespedes))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NombreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IdentificaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PorcedenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HospedadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtsearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlpor = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.lblpordonde = New System.Windows.Forms.ToolStripLabel()
        Me.lblllamada = New System.Windows.Forms.ToolStripLabel()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CmbCiudadDestino = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CmbEstadoDestino = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CmbCountryDestino = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmbEstadoOrigen = New System.Windows.Forms.ComboBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.lbllaedad = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.txtmotivo = New System.Windows.Forms.TextBox()
        Me.chkbloqueo = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbgenero = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdnew = New System.Windows.Forms.ToolStripButton()
        Me.cmdedit = New System.Windows.Forms.ToolStripButton()
        Me.cmdkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidhuesped = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CmbCiudadOrigen = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbtipovisa = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbCountryorigen = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbcivilstatus = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbnacional = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtrecordbs = New System.Windows.Forms.Label()
        Me.lblhoespedado = New System.Windows.Forms.Label()
        Me.lblsalida = New System.Windows.Forms.Label()
        Me.lblregistrado = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbprofesion = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.txtci = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NoHospedadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(756, 24)
        Me.MenuStrip1.TabIndex = 144
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage1)
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab2.Location = New System.Drawing.Point(0, 24)
        Me.tab2.Name = "tab2"
        Me.tab2.SelectedIndex = 0
        Me.tab2.Size = New System.Drawing.Size(756, 532)
        Me.tab2.TabIndex = 145
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(748, 502)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Buscar Huesped"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(748, 502)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 97)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersWidth = 10
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(742, 382)
        Me.db1.TabIndex = 40
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Controls.Add(Me.lblinforma)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(742, 88)
        Me.Panel2.TabIndex = 42
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.DarkGray
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 6, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 65)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(742, 23)
        Me.TableLayoutPanel2.TabIndex = 474
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(639, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 17)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "Salir F8"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(321, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 23)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Por Correo F5"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(215, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 23)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Por Cédula F4"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 23)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Por Nombre F2"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(109, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 23)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Por Código ID F3"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.txtsearch, Me.ToolStripSeparator2, Me.tlpor, Me.ToolStripSeparator8, Me.ToolStripButton15, Me.ToolStripButton5, Me.lblpordonde, Me.lblllamada, Me.cmdexit})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(742, 39)
        Me.ToolStrip2.TabIndex = 473
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NombreToolStripMenuItem, Me.IDToolStripMenuItem, Me.IdentificaciónToolStripMenuItem, Me.PorcedenciaToolStripMenuItem, Me.HospedadosToolStripMenuItem, Me.NoHospedadosToolStripMenuItem})
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(76, 36)
        Me.ToolStripLabel3.Text = "Buscar por"
        '
        'NombreToolStripMenuItem
        '
        Me.NombreToolStripMenuItem.Name = "NombreToolStripMenuItem"
        Me.NombreToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NombreToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NombreToolStripMenuItem.Text = "Nombre"
        '
        'IDToolStripMenuItem
        '
        Me.IDToolStripMenuItem.Name = "IDToolStripMenuItem"
        Me.IDToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.IDToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.IDToolStripMenuItem.Text = "Código ID"
        '
        'IdentificaciónToolStripMenuItem
        '
        Me.IdentificaciónToolStripMenuItem.Name = "IdentificaciónToolStripMenuItem"
        Me.IdentificaciónToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.IdentificaciónToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.IdentificaciónToolStripMenuItem.Text = "Identificación"
        '
        'PorcedenciaToolStripMenuItem
        '
        Me.PorcedenciaToolStripMenuItem.Name = "PorcedenciaToolStripMenuItem"
        Me.PorcedenciaToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.PorcedenciaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PorcedenciaToolStripMenuItem.Text = "Correo"
        '
        'HospedadosToolStripMenuItem
        '
        Me.HospedadosToolStripMenuItem.Name = "HospedadosToolStripMenuItem"
        Me.HospedadosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HospedadosToolStripMenuItem.Text = "Hospedados"
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(200, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlpor
        '
        Me.tlpor.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.tlpor.ForeColor = System.Drawing.Color.Maroon
        Me.tlpor.Name = "tlpor"
        Me.tlpor.Size = New System.Drawing.Size(112, 36)
        Me.tlpor.Text = "Escriba y pulse Enter"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton15.ToolTipText = "Imprimir "
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Exportar"
        '
        'lblpordonde
        '
        Me.lblpordonde.Name = "lblpordonde"
        Me.lblpordonde.Size = New System.Drawing.Size(13, 36)
        Me.lblpordonde.Text = "0"
        Me.lblpordonde.Visible = False
        '
        'lblllamada
        '
        Me.lblllamada.Name = "lblllamada"
        Me.lblllamada.Size = New System.Drawing.Size(13, 36)
        Me.lblllamada.Text = "0"
        Me.lblllamada.Visible = False
        '
        'cmdexit
        '
        Me.cmdexit.Image = My.Resources.Resources.door_out
        Me.cmdexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(65, 36)
        Me.cmdexit.Text = "Salir"
        Me.cmdexit.ToolTipText = "Cerrar esta Ventana"
        '
        'lblinforma
        '
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.Color.Yellow
        Me.lblinforma.Location = New System.Drawing.Point(16, 39)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(718, 22)
        Me.lblinforma.TabIndex = 40
        Me.lblinforma.Text = "Listo para buscar"
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Panel1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(748, 502)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Datos del Huesped"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.CmbCiudadDestino)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.CmbEstadoDestino)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.CmbCountryDestino)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.CmbEstadoOrigen)
        Me.Panel1.Controls.Add(Me.TxtAddress)
        Me.Panel1.Controls.Add(Me.lbllaedad)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.txtmotivo)
        Me.Panel1.Controls.Add(Me.chkbloqueo)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.cmbgenero)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.CmbCiudadOrigen)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txttel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmbtipovisa)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.CmbCountryorigen)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cmbcivilstatus)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cmbnacional)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.txtrecordbs)
        Me.Panel1.Controls.Add(Me.lblhoespedado)
        Me.Panel1.Controls.Add(Me.lblsalida)
        Me.Panel1.Controls.Add(Me.lblregistrado)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbprofesion)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.cmbidentifica)
        Me.Panel1.Controls.Add(Me.txtemail)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtnombre)
        Me.Panel1.Controls.Add(Me.txtci)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(742, 496)
        Me.Panel1.TabIndex = 81
        '
        'CmbCiudadDestino
        '
        Me.CmbCiudadDestino.Enabled = False
        Me.CmbCiudadDestino.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCiudadDestino.FormattingEnabled = True
        Me.CmbCiudadDestino.Location = New System.Drawing.Point(493, 307)
        Me.CmbCiudadDestino.MaxLength = 70
        Me.CmbCiudadDestino.Name = "CmbCiudadDestino"
        Me.CmbCiudadDestino.Size = New System.Drawing.Size(237, 25)
        Me.CmbCiudadDestino.TabIndex = 591
        Me.CmbCiudadDestino.Tag = "0"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(421, 306)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 24)
        Me.Label25.TabIndex = 592
        Me.Label25.Text = "Ciudad"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbEstadoDestino
        '
        Me.CmbEstadoDestino.Enabled = False
        Me.CmbEstadoDestino.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstadoDestino.FormattingEnabled = True
        Me.CmbEstadoDestino.Location = New System.Drawing.Point(494, 278)
        Me.CmbEstadoDestino.MaxLength = 70
        Me.CmbEstadoDestino.Name = "CmbEstadoDestino"
        Me.CmbEstadoDestino.Size = New System.Drawing.Size(237, 25)
        Me.CmbEstadoDestino.TabIndex = 590
        Me.CmbEstadoDestino.Tag = "0"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(397, 279)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(91, 24)
        Me.Label31.TabIndex = 589
        Me.Label31.Text = "Estado / Dpto."
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.DimGray
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(11, 248)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 109)
        Me.Label30.TabIndex = 588
        Me.Label30.Text = "ORIGEN"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.DimGray
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(376, 247)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 110)
        Me.Label29.TabIndex = 587
        Me.Label29.Text = "DESTINO"
        '
        'CmbCountryDestino
        '
        Me.CmbCountryDestino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountryDestino.Enabled = False
        Me.CmbCountryDestino.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCountryDestino.FormattingEnabled = True
        Me.CmbCountryDestino.Location = New System.Drawing.Point(471, 247)
        Me.CmbCountryDestino.MaxLength = 100
        Me.CmbCountryDestino.Name = "CmbCountryDestino"
        Me.CmbCountryDestino.Size = New System.Drawing.Size(259, 25)
        Me.CmbCountryDestino.TabIndex = 583
        Me.CmbCountryDestino.Tag = "0"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(405, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 24)
        Me.Label13.TabIndex = 584
        Me.Label13.Text = "País"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbEstadoOrigen
        '
        Me.CmbEstadoOrigen.Enabled = False
        Me.CmbEstadoOrigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbEstadoOrigen.FormattingEnabled = True
        Me.CmbEstadoOrigen.Location = New System.Drawing.Point(133, 278)
        Me.CmbEstadoOrigen.MaxLength = 70
        Me.CmbEstadoOrigen.Name = "CmbEstadoOrigen"
        Me.CmbEstadoOrigen.Size = New System.Drawing.Size(237, 25)
        Me.CmbEstadoOrigen.TabIndex = 582
        Me.CmbEstadoOrigen.Tag = "0"
        '
        'TxtAddress
        '
        Me.TxtAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAddress.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddress.Location = New System.Drawing.Point(133, 340)
        Me.TxtAddress.MaxLength = 100
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.ReadOnly = True
        Me.TxtAddress.Size = New System.Drawing.Size(237, 25)
        Me.TxtAddress.TabIndex = 581
        '
        'lbllaedad
        '
        Me.lbllaedad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllaedad.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lbllaedad.Location = New System.Drawing.Point(647, 146)
        Me.lbllaedad.Name = "lbllaedad"
        Me.lbllaedad.Size = New System.Drawing.Size(76, 23)
        Me.lbllaedad.TabIndex = 580
        Me.lbllaedad.Text = "10"
        Me.lbllaedad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Location = New System.Drawing.Point(647, 121)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(76, 23)
        Me.Label28.TabIndex = 579
        Me.Label28.Text = "Edad"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(526, 121)
        Me.date1.MaxDate = New Date(2020, 4, 6, 0, 0, 0, 0)
        Me.date1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(115, 25)
        Me.date1.TabIndex = 578
        Me.date1.Value = New Date(2020, 4, 6, 0, 0, 0, 0)
        '
        'txtmotivo
        '
        Me.txtmotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtmotivo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmotivo.Location = New System.Drawing.Point(240, 391)
        Me.txtmotivo.MaxLength = 100
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.ReadOnly = True
        Me.txtmotivo.Size = New System.Drawing.Size(484, 25)
        Me.txtmotivo.TabIndex = 480
        '
        'chkbloqueo
        '
        Me.chkbloqueo.AutoSize = True
        Me.chkbloqueo.Enabled = False
        Me.chkbloqueo.Location = New System.Drawing.Point(23, 395)
        Me.chkbloqueo.Name = "chkbloqueo"
        Me.chkbloqueo.Size = New System.Drawing.Size(140, 21)
        Me.chkbloqueo.TabIndex = 479
        Me.chkbloqueo.Text = "Bloquear Huesped"
        Me.chkbloqueo.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(169, 392)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 24)
        Me.Label17.TabIndex = 478
        Me.Label17.Text = "Motivo"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.SteelBlue
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(10, 368)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(720, 17)
        Me.Label27.TabIndex = 477
        Me.Label27.Text = "Bloqueo por Problemas anteriores"
        '
        'cmbgenero
        '
        Me.cmbgenero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgenero.Enabled = False
        Me.cmbgenero.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgenero.FormattingEnabled = True
        Me.cmbgenero.Location = New System.Drawing.Point(468, 147)
        Me.cmbgenero.MaxLength = 100
        Me.cmbgenero.Name = "cmbgenero"
        Me.cmbgenero.Size = New System.Drawing.Size(173, 25)
        Me.cmbgenero.TabIndex = 8
        Me.cmbgenero.Tag = "0"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(374, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 24)
        Me.Label3.TabIndex = 473
        Me.Label3.Text = "Genero"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnew, Me.cmdedit, Me.cmdkill, Me.ToolStripSeparator4, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator3, Me.ToolStripButton9, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.lblidhuesped, Me.ToolStripSeparator6, Me.ToolStripButton7, Me.ToolStripButton1, Me.ToolStripButton6, Me.ToolStripSeparator1, Me.lblstatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(742, 39)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdnew
        '
        Me.cmdnew.Image = My.Resources.Resources.page_white
        Me.cmdnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnew.Name = "cmdnew"
        Me.cmdnew.Size = New System.Drawing.Size(36, 36)
        Me.cmdnew.ToolTipText = "Nuevo Cliente"
        '
        'cmdedit
        '
        Me.cmdedit.Image = My.Resources.Resources.style_edit
        Me.cmdedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdedit.Name = "cmdedit"
        Me.cmdedit.Size = New System.Drawing.Size(36, 36)
        Me.cmdedit.ToolTipText = "Modificar Datos del Cliente (F3)"
        '
        'cmdkill
        '
        Me.cmdkill.Image = My.Resources.Resources.cross
        Me.cmdkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdkill.Name = "cmdkill"
        Me.cmdkill.Size = New System.Drawing.Size(36, 36)
        Me.cmdkill.ToolTipText = "Eliminar Cliente"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(36, 36)
        Me.cmdcancel.ToolTipText = "Cancelar Modificaciones"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(36, 36)
        Me.cmdsalvar.ToolTipText = "Guardar Modificaciones"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.control_repeat
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Actualizar Datos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(67, 36)
        Me.ToolStripLabel1.Text = "Id Huesped"
        '
        'lblidhuesped
        '
        Me.lblidhuesped.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblidhuesped.ForeColor = System.Drawing.Color.Maroon
        Me.lblidhuesped.Name = "lblidhuesped"
        Me.lblidhuesped.Size = New System.Drawing.Size(17, 36)
        Me.lblidhuesped.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(107, 36)
        Me.ToolStripButton7.Text = "Enviar Email"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Imprimir Estado de Cuenta"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Maroon
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(88, 36)
        Me.lblstatus.Text = "No Hospedado"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(57, 340)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 24)
        Me.Label16.TabIndex = 470
        Me.Label16.Text = "Dirección"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(35, 279)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 24)
        Me.Label26.TabIndex = 467
        Me.Label26.Text = "Estado / Dpto."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCiudadOrigen
        '
        Me.CmbCiudadOrigen.Enabled = False
        Me.CmbCiudadOrigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCiudadOrigen.FormattingEnabled = True
        Me.CmbCiudadOrigen.Location = New System.Drawing.Point(133, 309)
        Me.CmbCiudadOrigen.MaxLength = 70
        Me.CmbCiudadOrigen.Name = "CmbCiudadOrigen"
        Me.CmbCiudadOrigen.Size = New System.Drawing.Size(237, 25)
        Me.CmbCiudadOrigen.TabIndex = 15
        Me.CmbCiudadOrigen.Tag = "0"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(61, 308)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 24)
        Me.Label24.TabIndex = 465
        Me.Label24.Text = "Ciudad"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttel
        '
        Me.txttel.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txttel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttel.Location = New System.Drawing.Point(468, 173)
        Me.txttel.MaxLength = 100
        Me.txttel.Name = "txttel"
        Me.txttel.ReadOnly = True
        Me.txttel.Size = New System.Drawing.Size(255, 25)
        Me.txttel.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(397, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 464
        Me.Label6.Text = "Teléfono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SteelBlue
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(11, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(720, 17)
        Me.Label15.TabIndex = 462
        Me.Label15.Text = "Procedencia y Destino"
        '
        'cmbtipovisa
        '
        Me.cmbtipovisa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipovisa.Enabled = False
        Me.cmbtipovisa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipovisa.FormattingEnabled = True
        Me.cmbtipovisa.Location = New System.Drawing.Point(152, 173)
        Me.cmbtipovisa.MaxLength = 100
        Me.cmbtipovisa.Name = "cmbtipovisa"
        Me.cmbtipovisa.Size = New System.Drawing.Size(215, 25)
        Me.cmbtipovisa.TabIndex = 12
        Me.cmbtipovisa.Tag = "0"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(55, 172)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 24)
        Me.Label7.TabIndex = 455
        Me.Label7.Text = "Tipo de Visa"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCountryorigen
        '
        Me.CmbCountryorigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountryorigen.Enabled = False
        Me.CmbCountryorigen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbCountryorigen.FormattingEnabled = True
        Me.CmbCountryorigen.Location = New System.Drawing.Point(108, 247)
        Me.CmbCountryorigen.MaxLength = 100
        Me.CmbCountryorigen.Name = "CmbCountryorigen"
        Me.CmbCountryorigen.Size = New System.Drawing.Size(262, 25)
        Me.CmbCountryorigen.TabIndex = 14
        Me.CmbCountryorigen.Tag = "0"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(32, 246)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 24)
        Me.Label23.TabIndex = 453
        Me.Label23.Text = "País"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label9.Location = New System.Drawing.Point(382, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 23)
        Me.Label9.TabIndex = 452
        Me.Label9.Text = "Fecha de Nacimiento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcivilstatus
        '
        Me.cmbcivilstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcivilstatus.Enabled = False
        Me.cmbcivilstatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcivilstatus.FormattingEnabled = True
        Me.cmbcivilstatus.Location = New System.Drawing.Point(152, 121)
        Me.cmbcivilstatus.MaxLength = 100
        Me.cmbcivilstatus.Name = "cmbcivilstatus"
        Me.cmbcivilstatus.Size = New System.Drawing.Size(215, 25)
        Me.cmbcivilstatus.TabIndex = 7
        Me.cmbcivilstatus.Tag = "0"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(55, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 24)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Estado Civil"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbnacional
        '
        Me.cmbnacional.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnacional.Enabled = False
        Me.cmbnacional.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbnacional.FormattingEnabled = True
        Me.cmbnacional.Location = New System.Drawing.Point(152, 95)
        Me.cmbnacional.MaxLength = 100
        Me.cmbnacional.Name = "cmbnacional"
        Me.cmbnacional.Size = New System.Drawing.Size(215, 25)
        Me.cmbnacional.TabIndex = 4
        Me.cmbnacional.Tag = "0"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Gray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(11, 424)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(720, 17)
        Me.Label49.TabIndex = 175
        Me.Label49.Text = "Estadísticas de Visitas"
        '
        'txtrecordbs
        '
        Me.txtrecordbs.BackColor = System.Drawing.Color.Gray
        Me.txtrecordbs.ForeColor = System.Drawing.Color.White
        Me.txtrecordbs.Location = New System.Drawing.Point(585, 467)
        Me.txtrecordbs.Name = "txtrecordbs"
        Me.txtrecordbs.Size = New System.Drawing.Size(140, 23)
        Me.txtrecordbs.TabIndex = 166
        Me.txtrecordbs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhoespedado
        '
        Me.lblhoespedado.BackColor = System.Drawing.Color.DimGray
        Me.lblhoespedado.ForeColor = System.Drawing.Color.Gold
        Me.lblhoespedado.Location = New System.Drawing.Point(382, 443)
        Me.lblhoespedado.Name = "lblhoespedado"
        Me.lblhoespedado.Size = New System.Drawing.Size(343, 23)
        Me.lblhoespedado.TabIndex = 165
        Me.lblhoespedado.Text = "si"
        Me.lblhoespedado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsalida
        '
        Me.lblsalida.BackColor = System.Drawing.Color.Silver
        Me.lblsalida.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblsalida.Location = New System.Drawing.Point(197, 467)
        Me.lblsalida.Name = "lblsalida"
        Me.lblsalida.Size = New System.Drawing.Size(100, 23)
        Me.lblsalida.TabIndex = 163
        Me.lblsalida.Text = "10/11/2008"
        Me.lblsalida.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblregistrado
        '
        Me.lblregistrado.BackColor = System.Drawing.Color.Silver
        Me.lblregistrado.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblregistrado.Location = New System.Drawing.Point(197, 443)
        Me.lblregistrado.Name = "lblregistrado"
        Me.lblregistrado.Size = New System.Drawing.Size(100, 23)
        Me.lblregistrado.TabIndex = 162
        Me.lblregistrado.Text = "10/11/2008"
        Me.lblregistrado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(382, 467)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 23)
        Me.Label14.TabIndex = 161
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Gainsboro
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(11, 467)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(180, 23)
        Me.Label22.TabIndex = 159
        Me.Label22.Text = "Última salida"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(11, 443)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 23)
        Me.Label10.TabIndex = 157
        Me.Label10.Text = "Ultimo Ingreso"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.SteelBlue
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(10, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(720, 17)
        Me.Label47.TabIndex = 156
        Me.Label47.Text = "Datos Personales"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 24)
        Me.Label1.TabIndex = 138
        Me.Label1.Text = "Profesión"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbprofesion
        '
        Me.cmbprofesion.Enabled = False
        Me.cmbprofesion.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbprofesion.FormattingEnabled = True
        Me.cmbprofesion.Location = New System.Drawing.Point(152, 147)
        Me.cmbprofesion.MaxLength = 100
        Me.cmbprofesion.Name = "cmbprofesion"
        Me.cmbprofesion.Size = New System.Drawing.Size(215, 25)
        Me.cmbprofesion.TabIndex = 10
        Me.cmbprofesion.Tag = "0"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(374, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 24)
        Me.Label12.TabIndex = 133
        Me.Label12.Text = "Identificación"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbidentifica
        '
        Me.cmbidentifica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbidentifica.Enabled = False
        Me.cmbidentifica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbidentifica.FormattingEnabled = True
        Me.cmbidentifica.Location = New System.Drawing.Point(468, 95)
        Me.cmbidentifica.MaxLength = 20
        Me.cmbidentifica.Name = "cmbidentifica"
        Me.cmbidentifica.Size = New System.Drawing.Size(118, 25)
        Me.cmbidentifica.TabIndex = 5
        Me.cmbidentifica.Tag = "0"
        '
        'txtemail
        '
        Me.txtemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemail.Location = New System.Drawing.Point(152, 199)
        Me.txtemail.MaxLength = 100
        Me.txtemail.Name = "txtemail"
        Me.txtemail.ReadOnly = True
        Me.txtemail.Size = New System.Drawing.Size(313, 25)
        Me.txtemail.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(81, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Correo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 24)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Nacionalidad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnombre
        '
        Me.txtnombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnombre.Location = New System.Drawing.Point(152, 69)
        Me.txtnombre.MaxLength = 150
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(571, 25)
        Me.txtnombre.TabIndex = 3
        '
        'txtci
        '
        Me.txtci.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtci.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtci.Location = New System.Drawing.Point(592, 95)
        Me.txtci.MaxLength = 20
        Me.txtci.Name = "txtci"
        Me.txtci.ReadOnly = True
        Me.txtci.Size = New System.Drawing.Size(131, 25)
        Me.txtci.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 24)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Nombre y Apellido"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(427, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 23)
        Me.Label32.TabIndex = 116
        Me.Label32.Text = "Hospedados"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(533, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 23)
        Me.Label33.TabIndex = 117
        Me.Label33.Text = "No Hospedados"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoHospedadosToolStripMenuItem
        '
        Me.NoHospedadosToolStripMenuItem.Name = "NoHospedadosToolStripMenuItem"
        Me.NoHospedadosToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NoHospedadosToolStripMenuItem.Text = "No Hospedados"
        '
        'Huespedes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 556)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Huespedes"
        Me.Text = "Huespedes"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tab2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblinforma As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblidhuesped As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdsalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CmbCiudadOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txttel As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbtipovisa As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbCountryorigen As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbcivilstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbnacional As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtrecordbs As System.Windows.Forms.Label
    Friend WithEvents lblhoespedado As System.Windows.Forms.Label
    Friend WithEvents lblsalida As System.Windows.Forms.Label
    Friend WithEvents lblregistrado As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbprofesion As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbidentifica As System.Windows.Forms.ComboBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents txtci As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NombreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdentificaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorcedenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtsearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlpor As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblpordonde As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblllamada As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HospedadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblstatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmdexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbgenero As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkbloqueo As System.Windows.Forms.CheckBox
    Friend WithEvents txtmotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbllaedad As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtAddress As System.Windows.Forms.TextBox
    Friend WithEvents CmbEstadoOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCountryDestino As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CmbEstadoDestino As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CmbCiudadDestino As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents NoHospedadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class

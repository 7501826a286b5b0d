<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepHoteleria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RepHoteleria))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalidaDeImpresiónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpresoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlBuscar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbltipeprint = New System.Windows.Forms.ToolStripLabel()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblsumaReportes = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HuéspedesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeHuespedesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalidaDeHuéspedesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HuespedesRegistradosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeSalidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HabitacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcupadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesocupadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FueraDeServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservasEnProcesoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservasFinalizadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservasHistóricasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReporteDeOcupaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblReporteTit = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.cmdexit = New System.Windows.Forms.ToolStripButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GráficaDeReservasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(831, 24)
        Me.MenuStrip1.TabIndex = 43
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalidaDeImpresiónToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalidaDeImpresiónToolStripMenuItem
        '
        Me.SalidaDeImpresiónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpresoraToolStripMenuItem, Me.VistaPreviaToolStripMenuItem})
        Me.SalidaDeImpresiónToolStripMenuItem.Name = "SalidaDeImpresiónToolStripMenuItem"
        Me.SalidaDeImpresiónToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalidaDeImpresiónToolStripMenuItem.Text = "Salida de Impresión"
        '
        'ImpresoraToolStripMenuItem
        '
        Me.ImpresoraToolStripMenuItem.Name = "ImpresoraToolStripMenuItem"
        Me.ImpresoraToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImpresoraToolStripMenuItem.Text = "Impresora"
        '
        'VistaPreviaToolStripMenuItem
        '
        Me.VistaPreviaToolStripMenuItem.Name = "VistaPreviaToolStripMenuItem"
        Me.VistaPreviaToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.VistaPreviaToolStripMenuItem.Text = "Vista Previa"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Db1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ProgressBar1, 0, 4)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(831, 522)
        Me.TableLayoutPanel3.TabIndex = 44
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ToolStrip5, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.date2, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.date1, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 43)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(825, 40)
        Me.TableLayoutPanel4.TabIndex = 22
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(131, 40)
        Me.ToolStrip1.TabIndex = 49
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.AyerToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem2, Me.MesAnteriorToolStripMenuItem})
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.date_magnify
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(97, 37)
        Me.ToolStripDropDownButton1.Text = "Rango"
        Me.ToolStripDropDownButton1.ToolTipText = "Parametros de consulta"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(163, 24)
        Me.ToolStripMenuItem1.Text = "Hoy"
        '
        'AyerToolStripMenuItem
        '
        Me.AyerToolStripMenuItem.Name = "AyerToolStripMenuItem"
        Me.AyerToolStripMenuItem.Size = New System.Drawing.Size(163, 24)
        Me.AyerToolStripMenuItem.Text = "Ayer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(160, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(163, 24)
        Me.ToolStripMenuItem2.Text = "Mes Actual"
        '
        'MesAnteriorToolStripMenuItem
        '
        Me.MesAnteriorToolStripMenuItem.Name = "MesAnteriorToolStripMenuItem"
        Me.MesAnteriorToolStripMenuItem.Size = New System.Drawing.Size(163, 24)
        Me.MesAnteriorToolStripMenuItem.Text = "Mes Anterior"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripSeparator21, Me.TlBuscar, Me.ToolStripSeparator1, Me.lbltipeprint})
        Me.ToolStrip5.Location = New System.Drawing.Point(521, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(304, 40)
        Me.ToolStrip5.TabIndex = 48
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 40)
        '
        'TlBuscar
        '
        Me.TlBuscar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.TlBuscar.Image = My.Resources.Resources.application_form_magnify
        Me.TlBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlBuscar.Name = "TlBuscar"
        Me.TlBuscar.Size = New System.Drawing.Size(119, 37)
        Me.TlBuscar.Text = "Consultar"
        Me.TlBuscar.ToolTipText = "Buscar Expediente"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'lbltipeprint
        '
        Me.lbltipeprint.Name = "lbltipeprint"
        Me.lbltipeprint.Size = New System.Drawing.Size(13, 37)
        Me.lbltipeprint.Text = "0"
        Me.lbltipeprint.Visible = False
        '
        'date2
        '
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(393, 3)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(123, 29)
        Me.date2.TabIndex = 47
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label23.Location = New System.Drawing.Point(328, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 40)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Hasta"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(206, 3)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(116, 29)
        Me.date1.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label24.Location = New System.Drawing.Point(134, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 40)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Desde"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.84849!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.15152!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label28, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblsumaReportes, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 472)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(825, 27)
        Me.TableLayoutPanel6.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(562, 27)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "Reportes encontrados"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsumaReportes
        '
        Me.lblsumaReportes.BackColor = System.Drawing.Color.Gray
        Me.lblsumaReportes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblsumaReportes.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsumaReportes.ForeColor = System.Drawing.Color.Gold
        Me.lblsumaReportes.Location = New System.Drawing.Point(571, 0)
        Me.lblsumaReportes.Name = "lblsumaReportes"
        Me.lblsumaReportes.Size = New System.Drawing.Size(251, 27)
        Me.lblsumaReportes.TabIndex = 105
        Me.lblsumaReportes.Text = "0"
        Me.lblsumaReportes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Db1
        '
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Db1.Location = New System.Drawing.Point(3, 89)
        Me.Db1.MultiSelect = False
        Me.Db1.Name = "Db1"
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.Size = New System.Drawing.Size(825, 377)
        Me.Db1.TabIndex = 17
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.lblReporteTit, Me.ToolStripSeparator14, Me.ToolStripSeparator15, Me.ToolStripButton16, Me.ToolStripButton10, Me.cmdexit})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(831, 39)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HuéspedesToolStripMenuItem, Me.HabitacionesToolStripMenuItem, Me.ReservasToolStripMenuItem, Me.ToolStripSeparator6, Me.ReporteDeOcupaciónToolStripMenuItem})
        Me.ToolStripButton9.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton9.Image = My.Resources.Resources.application_view_list
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(206, 36)
        Me.ToolStripButton9.Text = "Selección de Reportes"
        Me.ToolStripButton9.ToolTipText = "Nuevo Proveedor"
        '
        'HuéspedesToolStripMenuItem
        '
        Me.HuéspedesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EntradaDeHuespedesToolStripMenuItem, Me.SalidaDeHuéspedesToolStripMenuItem, Me.HuespedesRegistradosToolStripMenuItem, Me.ToolStripSeparator2, Me.ReportToolStripMenuItem, Me.ReporteDeSalidasToolStripMenuItem})
        Me.HuéspedesToolStripMenuItem.Name = "HuéspedesToolStripMenuItem"
        Me.HuéspedesToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.HuéspedesToolStripMenuItem.Text = "Huéspedes"
        '
        'EntradaDeHuespedesToolStripMenuItem
        '
        Me.EntradaDeHuespedesToolStripMenuItem.Name = "EntradaDeHuespedesToolStripMenuItem"
        Me.EntradaDeHuespedesToolStripMenuItem.Size = New System.Drawing.Size(233, 24)
        Me.EntradaDeHuespedesToolStripMenuItem.Text = "Entrada de Huéspedes"
        '
        'SalidaDeHuéspedesToolStripMenuItem
        '
        Me.SalidaDeHuéspedesToolStripMenuItem.Name = "SalidaDeHuéspedesToolStripMenuItem"
        Me.SalidaDeHuéspedesToolStripMenuItem.Size = New System.Drawing.Size(233, 24)
        Me.SalidaDeHuéspedesToolStripMenuItem.Text = "Salida de Huéspedes"
        '
        'HuespedesRegistradosToolStripMenuItem
        '
        Me.HuespedesRegistradosToolStripMenuItem.Name = "HuespedesRegistradosToolStripMenuItem"
        Me.HuespedesRegistradosToolStripMenuItem.Size = New System.Drawing.Size(233, 24)
        Me.HuespedesRegistradosToolStripMenuItem.Text = "Registrados - SAIME"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(233, 24)
        Me.ReportToolStripMenuItem.Text = "Pendiente por Llegar"
        '
        'ReporteDeSalidasToolStripMenuItem
        '
        Me.ReporteDeSalidasToolStripMenuItem.Name = "ReporteDeSalidasToolStripMenuItem"
        Me.ReporteDeSalidasToolStripMenuItem.Size = New System.Drawing.Size(233, 24)
        Me.ReporteDeSalidasToolStripMenuItem.Text = "Pendiente por Salir"
        '
        'HabitacionesToolStripMenuItem
        '
        Me.HabitacionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OcupadasToolStripMenuItem, Me.DesocupadasToolStripMenuItem, Me.TodasToolStripMenuItem, Me.ToolStripSeparator5, Me.FueraDeServicioToolStripMenuItem})
        Me.HabitacionesToolStripMenuItem.Name = "HabitacionesToolStripMenuItem"
        Me.HabitacionesToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.HabitacionesToolStripMenuItem.Text = "Habitaciones"
        '
        'OcupadasToolStripMenuItem
        '
        Me.OcupadasToolStripMenuItem.Name = "OcupadasToolStripMenuItem"
        Me.OcupadasToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.OcupadasToolStripMenuItem.Text = "Ocupadas"
        '
        'DesocupadasToolStripMenuItem
        '
        Me.DesocupadasToolStripMenuItem.Name = "DesocupadasToolStripMenuItem"
        Me.DesocupadasToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.DesocupadasToolStripMenuItem.Text = "Desocupadas"
        '
        'TodasToolStripMenuItem
        '
        Me.TodasToolStripMenuItem.Name = "TodasToolStripMenuItem"
        Me.TodasToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.TodasToolStripMenuItem.Text = "Todas"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(194, 6)
        '
        'FueraDeServicioToolStripMenuItem
        '
        Me.FueraDeServicioToolStripMenuItem.Name = "FueraDeServicioToolStripMenuItem"
        Me.FueraDeServicioToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.FueraDeServicioToolStripMenuItem.Text = "Fuera de Servicio"
        '
        'ReservasToolStripMenuItem
        '
        Me.ReservasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReservasEnProcesoToolStripMenuItem, Me.ReservasFinalizadasToolStripMenuItem, Me.ReservasHistóricasToolStripMenuItem, Me.ToolStripSeparator7, Me.GráficaDeReservasToolStripMenuItem})
        Me.ReservasToolStripMenuItem.Name = "ReservasToolStripMenuItem"
        Me.ReservasToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.ReservasToolStripMenuItem.Text = "Reservas"
        '
        'ReservasEnProcesoToolStripMenuItem
        '
        Me.ReservasEnProcesoToolStripMenuItem.Name = "ReservasEnProcesoToolStripMenuItem"
        Me.ReservasEnProcesoToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.ReservasEnProcesoToolStripMenuItem.Text = "Reservas en Proceso"
        '
        'ReservasFinalizadasToolStripMenuItem
        '
        Me.ReservasFinalizadasToolStripMenuItem.Name = "ReservasFinalizadasToolStripMenuItem"
        Me.ReservasFinalizadasToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.ReservasFinalizadasToolStripMenuItem.Text = "Reservas Finalizadas"
        '
        'ReservasHistóricasToolStripMenuItem
        '
        Me.ReservasHistóricasToolStripMenuItem.Name = "ReservasHistóricasToolStripMenuItem"
        Me.ReservasHistóricasToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.ReservasHistóricasToolStripMenuItem.Text = "Reservas Históricas"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(229, 6)
        '
        'ReporteDeOcupaciónToolStripMenuItem
        '
        Me.ReporteDeOcupaciónToolStripMenuItem.Name = "ReporteDeOcupaciónToolStripMenuItem"
        Me.ReporteDeOcupaciónToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.ReporteDeOcupaciónToolStripMenuItem.Text = "Reporte de Ocupación"
        '
        'lblReporteTit
        '
        Me.lblReporteTit.AutoSize = False
        Me.lblReporteTit.BackColor = System.Drawing.Color.Transparent
        Me.lblReporteTit.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblReporteTit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReporteTit.Name = "lblReporteTit"
        Me.lblReporteTit.Size = New System.Drawing.Size(470, 36)
        Me.lblReporteTit.Text = "Sin Selección"
        Me.lblReporteTit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton16.ToolTipText = "Imprimir"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton10.ToolTipText = "Exportar Consulta"
        '
        'cmdexit
        '
        Me.cmdexit.Image = My.Resources.Resources.door_out
        Me.cmdexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(36, 36)
        Me.cmdexit.ToolTipText = "Cerrar esta Ventana"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 505)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(825, 14)
        Me.ProgressBar1.TabIndex = 23
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(218, 6)
        '
        'GráficaDeReservasToolStripMenuItem
        '
        Me.GráficaDeReservasToolStripMenuItem.Enabled = False
        Me.GráficaDeReservasToolStripMenuItem.Name = "GráficaDeReservasToolStripMenuItem"
        Me.GráficaDeReservasToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.GráficaDeReservasToolStripMenuItem.Text = "Gráfica de Reservas"
        '
        'RepHoteleria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 546)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RepHoteleria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de Hotelería"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

   End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TlBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblsumaReportes As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents lblReporteTit As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesAnteriorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents HuéspedesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HabitacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReservasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeSalidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HuespedesRegistradosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents EntradaDeHuespedesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalidaDeHuéspedesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OcupadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesocupadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FueraDeServicioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReservasEnProcesoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReservasFinalizadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReservasHistóricasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReporteDeOcupaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TodasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbltipeprint As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SalidaDeImpresiónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpresoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VistaPreviaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents GráficaDeReservasToolStripMenuItem As ToolStripMenuItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RventasNew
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeTotalGeneralYFiscalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportePropinas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuServiciosMesoneros = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubDepartamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbMoving = New System.Windows.Forms.ComboBox()
        Me.Date1 = New System.Windows.Forms.DateTimePicker()
        Me.Date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCriterio = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lblmoneda = New System.Windows.Forms.Label()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.lblOpcione = New System.Windows.Forms.Label()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.PnlTotales = New System.Windows.Forms.Panel()
        Me.PnlFiscal = New System.Windows.Forms.Panel()
        Me.LblTit1 = New System.Windows.Forms.Label()
        Me.LblCampo1 = New System.Windows.Forms.Label()
        Me.LblTit2 = New System.Windows.Forms.Label()
        Me.LblCampo2 = New System.Windows.Forms.Label()
        Me.LblTit3 = New System.Windows.Forms.Label()
        Me.LblCampo3 = New System.Windows.Forms.Label()
        Me.LblTit4 = New System.Windows.Forms.Label()
        Me.LblCampo4 = New System.Windows.Forms.Label()
        Me.LblTit5 = New System.Windows.Forms.Label()
        Me.LblCampo5 = New System.Windows.Forms.Label()
        Me.LblTit6 = New System.Windows.Forms.Label()
        Me.LblCampo6 = New System.Windows.Forms.Label()
        Me.LblTit7 = New System.Windows.Forms.Label()
        Me.LblCampo7 = New System.Windows.Forms.Label()
        Me.LblTit8 = New System.Windows.Forms.Label()
        Me.LblCampo8 = New System.Windows.Forms.Label()
        Me.LblTit9 = New System.Windows.Forms.Label()
        Me.LblCampo9 = New System.Windows.Forms.Label()
        Me.LblTit10 = New System.Windows.Forms.Label()
        Me.LblCampo10 = New System.Windows.Forms.Label()
        Me.LblTit11 = New System.Windows.Forms.Label()
        Me.LblCampo11 = New System.Windows.Forms.Label()
        Me.LblTit12 = New System.Windows.Forms.Label()
        Me.LblCampo12 = New System.Windows.Forms.Label()
        Me.LblTit13 = New System.Windows.Forms.Label()
        Me.LblCampo13 = New System.Windows.Forms.Label()
        Me.LblTit14 = New System.Windows.Forms.Label()
        Me.LblCampo14 = New System.Windows.Forms.Label()
        Me.LblTit15 = New System.Windows.Forms.Label()
        Me.LblCampo15 = New System.Windows.Forms.Label()
        Me.LblTit16 = New System.Windows.Forms.Label()
        Me.LblCampo16 = New System.Windows.Forms.Label()
        Me.LblTit17 = New System.Windows.Forms.Label()
        Me.LblCampo17 = New System.Windows.Forms.Label()
        Me.LblTit18 = New System.Windows.Forms.Label()
        Me.LblCampo18 = New System.Windows.Forms.Label()
        Me.LblTit19 = New System.Windows.Forms.Label()
        Me.LblCampo19 = New System.Windows.Forms.Label()
        Me.LblTit20 = New System.Windows.Forms.Label()
        Me.LblCampo20 = New System.Windows.Forms.Label()
        Me.LblTit21 = New System.Windows.Forms.Label()
        Me.LblCampo21 = New System.Windows.Forms.Label()
        Me.LblTit22 = New System.Windows.Forms.Label()
        Me.LblCampo22 = New System.Windows.Forms.Label()
        Me.LblTit23 = New System.Windows.Forms.Label()
        Me.LblCampo23 = New System.Windows.Forms.Label()
        Me.LblCampo24 = New System.Windows.Forms.Label()
        Me.lt1 = New System.Windows.Forms.Label()
        Me.lte1 = New System.Windows.Forms.Label()
        Me.lt2 = New System.Windows.Forms.Label()
        Me.lte2 = New System.Windows.Forms.Label()
        Me.lt3 = New System.Windows.Forms.Label()
        Me.lte3 = New System.Windows.Forms.Label()
        Me.lt4 = New System.Windows.Forms.Label()
        Me.lte4 = New System.Windows.Forms.Label()
        Me.lt5 = New System.Windows.Forms.Label()
        Me.lte5 = New System.Windows.Forms.Label()
        Me.lt6 = New System.Windows.Forms.Label()
        Me.lte6 = New System.Windows.Forms.Label()
        Me.lt7 = New System.Windows.Forms.Label()
        Me.lte7 = New System.Windows.Forms.Label()
        Me.lt8 = New System.Windows.Forms.Label()
        Me.lte8 = New System.Windows.Forms.Label()
        Me.lt9 = New System.Windows.Forms.Label()
        Me.lte9 = New System.Windows.Forms.Label()
        Me.lt10 = New System.Windows.Forms.Label()
        Me.lte10 = New System.Windows.Forms.Label()
        Me.lt11 = New System.Windows.Forms.Label()
        Me.lte11 = New System.Windows.Forms.Label()
        Me.lt12 = New System.Windows.Forms.Label()
        Me.lte12 = New System.Windows.Forms.Label()
        Me.lt13 = New System.Windows.Forms.Label()
        Me.lte13 = New System.Windows.Forms.Label()
        Me.lt14 = New System.Windows.Forms.Label()
        Me.lte14 = New System.Windows.Forms.Label()
        Me.lt15 = New System.Windows.Forms.Label()
        Me.lte15 = New System.Windows.Forms.Label()
        Me.lt16 = New System.Windows.Forms.Label()
        Me.lte16 = New System.Windows.Forms.Label()
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ReportesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1004, 24)
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Text = "&Exportar"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Text = "&Imprimir listado"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ReportesToolStripMenuItem
        '
        Me.ReportesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReporteDeTotalGeneralYFiscalToolStripMenuItem, Me.ReporteDeUtilidadOGananciaToolStripMenuItem, Me.MnuReportePropinas, Me.MnuServiciosMesoneros, Me.SubDepartamentosToolStripMenuItem})
        Me.ReportesToolStripMenuItem.Name = "ReportesToolStripMenuItem"
        Me.ReportesToolStripMenuItem.Text = "&Reportes"
        '
        'ReporteDeTotalGeneralYFiscalToolStripMenuItem
        '
        Me.ReporteDeTotalGeneralYFiscalToolStripMenuItem.Name = "ReporteDeTotalGeneralYFiscalToolStripMenuItem"
        Me.ReporteDeTotalGeneralYFiscalToolStripMenuItem.Text = "Reporte de Total General y Fiscal"
        '
        'ReporteDeUtilidadOGananciaToolStripMenuItem
        '
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem.Name = "ReporteDeUtilidadOGananciaToolStripMenuItem"
        Me.ReporteDeUtilidadOGananciaToolStripMenuItem.Text = "Reporte de Utilidad o Ganancia"
        '
        'MnuReportePropinas
        '
        Me.MnuReportePropinas.Name = "MnuReportePropinas"
        Me.MnuReportePropinas.Text = "Reporte de Propinas"
        '
        'MnuServiciosMesoneros
        '
        Me.MnuServiciosMesoneros.Name = "MnuServiciosMesoneros"
        Me.MnuServiciosMesoneros.Text = "Servicios por Mesoneros / Vendedores"
        '
        'SubDepartamentosToolStripMenuItem
        '
        Me.SubDepartamentosToolStripMenuItem.Name = "SubDepartamentosToolStripMenuItem"
        Me.SubDepartamentosToolStripMenuItem.Text = "Ventas por Sub Departamentos"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Periodo"
        '
        'CmbMoving
        '
        Me.CmbMoving.Location = New System.Drawing.Point(64, 30)
        Me.CmbMoving.Name = "CmbMoving"
        Me.CmbMoving.Size = New System.Drawing.Size(120, 21)
        Me.CmbMoving.Text = ""
        Me.CmbMoving.TabIndex = 1
        Me.CmbMoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Date1
        '
        Me.Date1.Location = New System.Drawing.Point(190, 30)
        Me.Date1.Name = "Date1"
        Me.Date1.Size = New System.Drawing.Size(110, 20)
        Me.Date1.TabIndex = 2
        Me.Date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Date2
        '
        Me.Date2.Location = New System.Drawing.Point(306, 30)
        Me.Date2.Name = "Date2"
        Me.Date2.Size = New System.Drawing.Size(110, 20)
        Me.Date2.TabIndex = 3
        Me.Date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(424, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Documentos"
        '
        'lblCriterio
        '
        Me.lblCriterio.Location = New System.Drawing.Point(496, 32)
        Me.lblCriterio.Name = "lblCriterio"
        Me.lblCriterio.Size = New System.Drawing.Size(90, 20)
        Me.lblCriterio.Text = "Todos"
        Me.lblCriterio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(592, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Text = "Moneda"
        '
        'Lblmoneda
        '
        Me.Lblmoneda.Location = New System.Drawing.Point(644, 32)
        Me.Lblmoneda.Name = "Lblmoneda"
        Me.Lblmoneda.Size = New System.Drawing.Size(60, 20)
        Me.Lblmoneda.Text = ""
        Me.Lblmoneda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(712, 28)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(80, 25)
        Me.BtnBuscar.Text = "&Buscar"
        Me.BtnBuscar.TabIndex = 8
        '
        'lblOpcione
        '
        Me.lblOpcione.Location = New System.Drawing.Point(12, 58)
        Me.lblOpcione.Name = "lblOpcione"
        Me.lblOpcione.Size = New System.Drawing.Size(780, 20)
        Me.lblOpcione.Text = "Reporte de Documentos"
        Me.lblOpcione.Tag = "Reporte de Documentos"
        Me.lblOpcione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 80)
        Me.Db1.Name = "Db1"
        Me.Db1.Size = New System.Drawing.Size(980, 330)
        Me.Db1.TabIndex = 10
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.AllowUserToDeleteRows = False
        Me.Db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.MultiSelect = False
        Me.Db1.ReadOnly = True
        Me.Db1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Bottom, System.Windows.Forms.AnchorStyles)
        '
        'PnlTotales
        '
        Me.PnlTotales.Location = New System.Drawing.Point(12, 416)
        Me.PnlTotales.Name = "PnlTotales"
        Me.PnlTotales.Size = New System.Drawing.Size(560, 250)
        Me.PnlTotales.AutoScroll = True
        Me.PnlTotales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'PnlFiscal
        '
        Me.PnlFiscal.Location = New System.Drawing.Point(578, 416)
        Me.PnlFiscal.Name = "PnlFiscal"
        Me.PnlFiscal.Size = New System.Drawing.Size(414, 250)
        Me.PnlFiscal.AutoScroll = True
        Me.PnlFiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlFiscal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'LblTit1
        '
        Me.LblTit1.Location = New System.Drawing.Point(4, 4)
        Me.LblTit1.Name = "LblTit1"
        Me.LblTit1.Size = New System.Drawing.Size(150, 18)
        Me.LblTit1.Text = ""
        '
        'LblCampo1
        '
        Me.LblCampo1.Location = New System.Drawing.Point(156, 4)
        Me.LblCampo1.Name = "LblCampo1"
        Me.LblCampo1.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo1.Text = "0"
        Me.LblCampo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit2
        '
        Me.LblTit2.Location = New System.Drawing.Point(4, 24)
        Me.LblTit2.Name = "LblTit2"
        Me.LblTit2.Size = New System.Drawing.Size(150, 18)
        Me.LblTit2.Text = ""
        '
        'LblCampo2
        '
        Me.LblCampo2.Location = New System.Drawing.Point(156, 24)
        Me.LblCampo2.Name = "LblCampo2"
        Me.LblCampo2.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo2.Text = "0"
        Me.LblCampo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit3
        '
        Me.LblTit3.Location = New System.Drawing.Point(4, 44)
        Me.LblTit3.Name = "LblTit3"
        Me.LblTit3.Size = New System.Drawing.Size(150, 18)
        Me.LblTit3.Text = ""
        '
        'LblCampo3
        '
        Me.LblCampo3.Location = New System.Drawing.Point(156, 44)
        Me.LblCampo3.Name = "LblCampo3"
        Me.LblCampo3.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo3.Text = "0"
        Me.LblCampo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit4
        '
        Me.LblTit4.Location = New System.Drawing.Point(4, 64)
        Me.LblTit4.Name = "LblTit4"
        Me.LblTit4.Size = New System.Drawing.Size(150, 18)
        Me.LblTit4.Text = ""
        '
        'LblCampo4
        '
        Me.LblCampo4.Location = New System.Drawing.Point(156, 64)
        Me.LblCampo4.Name = "LblCampo4"
        Me.LblCampo4.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo4.Text = "0"
        Me.LblCampo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit5
        '
        Me.LblTit5.Location = New System.Drawing.Point(4, 84)
        Me.LblTit5.Name = "LblTit5"
        Me.LblTit5.Size = New System.Drawing.Size(150, 18)
        Me.LblTit5.Text = ""
        '
        'LblCampo5
        '
        Me.LblCampo5.Location = New System.Drawing.Point(156, 84)
        Me.LblCampo5.Name = "LblCampo5"
        Me.LblCampo5.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo5.Text = "0"
        Me.LblCampo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit6
        '
        Me.LblTit6.Location = New System.Drawing.Point(4, 104)
        Me.LblTit6.Name = "LblTit6"
        Me.LblTit6.Size = New System.Drawing.Size(150, 18)
        Me.LblTit6.Text = ""
        '
        'LblCampo6
        '
        Me.LblCampo6.Location = New System.Drawing.Point(156, 104)
        Me.LblCampo6.Name = "LblCampo6"
        Me.LblCampo6.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo6.Text = "0"
        Me.LblCampo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit7
        '
        Me.LblTit7.Location = New System.Drawing.Point(4, 124)
        Me.LblTit7.Name = "LblTit7"
        Me.LblTit7.Size = New System.Drawing.Size(150, 18)
        Me.LblTit7.Text = ""
        '
        'LblCampo7
        '
        Me.LblCampo7.Location = New System.Drawing.Point(156, 124)
        Me.LblCampo7.Name = "LblCampo7"
        Me.LblCampo7.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo7.Text = "0"
        Me.LblCampo7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit8
        '
        Me.LblTit8.Location = New System.Drawing.Point(4, 144)
        Me.LblTit8.Name = "LblTit8"
        Me.LblTit8.Size = New System.Drawing.Size(150, 18)
        Me.LblTit8.Text = ""
        '
        'LblCampo8
        '
        Me.LblCampo8.Location = New System.Drawing.Point(156, 144)
        Me.LblCampo8.Name = "LblCampo8"
        Me.LblCampo8.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo8.Text = "0"
        Me.LblCampo8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit9
        '
        Me.LblTit9.Location = New System.Drawing.Point(4, 164)
        Me.LblTit9.Name = "LblTit9"
        Me.LblTit9.Size = New System.Drawing.Size(150, 18)
        Me.LblTit9.Text = ""
        '
        'LblCampo9
        '
        Me.LblCampo9.Location = New System.Drawing.Point(156, 164)
        Me.LblCampo9.Name = "LblCampo9"
        Me.LblCampo9.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo9.Text = "0"
        Me.LblCampo9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit10
        '
        Me.LblTit10.Location = New System.Drawing.Point(4, 184)
        Me.LblTit10.Name = "LblTit10"
        Me.LblTit10.Size = New System.Drawing.Size(150, 18)
        Me.LblTit10.Text = ""
        '
        'LblCampo10
        '
        Me.LblCampo10.Location = New System.Drawing.Point(156, 184)
        Me.LblCampo10.Name = "LblCampo10"
        Me.LblCampo10.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo10.Text = "0"
        Me.LblCampo10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit11
        '
        Me.LblTit11.Location = New System.Drawing.Point(4, 204)
        Me.LblTit11.Name = "LblTit11"
        Me.LblTit11.Size = New System.Drawing.Size(150, 18)
        Me.LblTit11.Text = ""
        '
        'LblCampo11
        '
        Me.LblCampo11.Location = New System.Drawing.Point(156, 204)
        Me.LblCampo11.Name = "LblCampo11"
        Me.LblCampo11.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo11.Text = "0"
        Me.LblCampo11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit12
        '
        Me.LblTit12.Location = New System.Drawing.Point(4, 224)
        Me.LblTit12.Name = "LblTit12"
        Me.LblTit12.Size = New System.Drawing.Size(150, 18)
        Me.LblTit12.Text = ""
        '
        'LblCampo12
        '
        Me.LblCampo12.Location = New System.Drawing.Point(156, 224)
        Me.LblCampo12.Name = "LblCampo12"
        Me.LblCampo12.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo12.Text = "0"
        Me.LblCampo12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit13
        '
        Me.LblTit13.Location = New System.Drawing.Point(279, 4)
        Me.LblTit13.Name = "LblTit13"
        Me.LblTit13.Size = New System.Drawing.Size(150, 18)
        Me.LblTit13.Text = ""
        '
        'LblCampo13
        '
        Me.LblCampo13.Location = New System.Drawing.Point(431, 4)
        Me.LblCampo13.Name = "LblCampo13"
        Me.LblCampo13.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo13.Text = "0"
        Me.LblCampo13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit14
        '
        Me.LblTit14.Location = New System.Drawing.Point(279, 24)
        Me.LblTit14.Name = "LblTit14"
        Me.LblTit14.Size = New System.Drawing.Size(150, 18)
        Me.LblTit14.Text = ""
        '
        'LblCampo14
        '
        Me.LblCampo14.Location = New System.Drawing.Point(431, 24)
        Me.LblCampo14.Name = "LblCampo14"
        Me.LblCampo14.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo14.Text = "0"
        Me.LblCampo14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit15
        '
        Me.LblTit15.Location = New System.Drawing.Point(279, 44)
        Me.LblTit15.Name = "LblTit15"
        Me.LblTit15.Size = New System.Drawing.Size(150, 18)
        Me.LblTit15.Text = ""
        '
        'LblCampo15
        '
        Me.LblCampo15.Location = New System.Drawing.Point(431, 44)
        Me.LblCampo15.Name = "LblCampo15"
        Me.LblCampo15.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo15.Text = "0"
        Me.LblCampo15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit16
        '
        Me.LblTit16.Location = New System.Drawing.Point(279, 64)
        Me.LblTit16.Name = "LblTit16"
        Me.LblTit16.Size = New System.Drawing.Size(150, 18)
        Me.LblTit16.Text = ""
        '
        'LblCampo16
        '
        Me.LblCampo16.Location = New System.Drawing.Point(431, 64)
        Me.LblCampo16.Name = "LblCampo16"
        Me.LblCampo16.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo16.Text = "0"
        Me.LblCampo16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit17
        '
        Me.LblTit17.Location = New System.Drawing.Point(279, 84)
        Me.LblTit17.Name = "LblTit17"
        Me.LblTit17.Size = New System.Drawing.Size(150, 18)
        Me.LblTit17.Text = ""
        '
        'LblCampo17
        '
        Me.LblCampo17.Location = New System.Drawing.Point(431, 84)
        Me.LblCampo17.Name = "LblCampo17"
        Me.LblCampo17.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo17.Text = "0"
        Me.LblCampo17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit18
        '
        Me.LblTit18.Location = New System.Drawing.Point(279, 104)
        Me.LblTit18.Name = "LblTit18"
        Me.LblTit18.Size = New System.Drawing.Size(150, 18)
        Me.LblTit18.Text = ""
        '
        'LblCampo18
        '
        Me.LblCampo18.Location = New System.Drawing.Point(431, 104)
        Me.LblCampo18.Name = "LblCampo18"
        Me.LblCampo18.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo18.Text = "0"
        Me.LblCampo18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit19
        '
        Me.LblTit19.Location = New System.Drawing.Point(279, 124)
        Me.LblTit19.Name = "LblTit19"
        Me.LblTit19.Size = New System.Drawing.Size(150, 18)
        Me.LblTit19.Text = ""
        '
        'LblCampo19
        '
        Me.LblCampo19.Location = New System.Drawing.Point(431, 124)
        Me.LblCampo19.Name = "LblCampo19"
        Me.LblCampo19.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo19.Text = "0"
        Me.LblCampo19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit20
        '
        Me.LblTit20.Location = New System.Drawing.Point(279, 144)
        Me.LblTit20.Name = "LblTit20"
        Me.LblTit20.Size = New System.Drawing.Size(150, 18)
        Me.LblTit20.Text = ""
        '
        'LblCampo20
        '
        Me.LblCampo20.Location = New System.Drawing.Point(431, 144)
        Me.LblCampo20.Name = "LblCampo20"
        Me.LblCampo20.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo20.Text = "0"
        Me.LblCampo20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit21
        '
        Me.LblTit21.Location = New System.Drawing.Point(279, 164)
        Me.LblTit21.Name = "LblTit21"
        Me.LblTit21.Size = New System.Drawing.Size(150, 18)
        Me.LblTit21.Text = ""
        '
        'LblCampo21
        '
        Me.LblCampo21.Location = New System.Drawing.Point(431, 164)
        Me.LblCampo21.Name = "LblCampo21"
        Me.LblCampo21.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo21.Text = "0"
        Me.LblCampo21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit22
        '
        Me.LblTit22.Location = New System.Drawing.Point(279, 184)
        Me.LblTit22.Name = "LblTit22"
        Me.LblTit22.Size = New System.Drawing.Size(150, 18)
        Me.LblTit22.Text = ""
        '
        'LblCampo22
        '
        Me.LblCampo22.Location = New System.Drawing.Point(431, 184)
        Me.LblCampo22.Name = "LblCampo22"
        Me.LblCampo22.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo22.Text = "0"
        Me.LblCampo22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTit23
        '
        Me.LblTit23.Location = New System.Drawing.Point(279, 204)
        Me.LblTit23.Name = "LblTit23"
        Me.LblTit23.Size = New System.Drawing.Size(150, 18)
        Me.LblTit23.Text = ""
        '
        'LblCampo23
        '
        Me.LblCampo23.Location = New System.Drawing.Point(431, 204)
        Me.LblCampo23.Name = "LblCampo23"
        Me.LblCampo23.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo23.Text = "0"
        Me.LblCampo23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCampo24
        '
        Me.LblCampo24.Location = New System.Drawing.Point(431, 224)
        Me.LblCampo24.Name = "LblCampo24"
        Me.LblCampo24.Size = New System.Drawing.Size(110, 18)
        Me.LblCampo24.Text = "0"
        Me.LblCampo24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt1
        '
        Me.lt1.Location = New System.Drawing.Point(4, 4)
        Me.lt1.Name = "lt1"
        Me.lt1.Size = New System.Drawing.Size(240, 18)
        Me.lt1.Text = ""
        '
        'lte1
        '
        Me.lte1.Location = New System.Drawing.Point(248, 4)
        Me.lte1.Name = "lte1"
        Me.lte1.Size = New System.Drawing.Size(140, 18)
        Me.lte1.Text = "0"
        Me.lte1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt2
        '
        Me.lt2.Location = New System.Drawing.Point(4, 24)
        Me.lt2.Name = "lt2"
        Me.lt2.Size = New System.Drawing.Size(240, 18)
        Me.lt2.Text = ""
        '
        'lte2
        '
        Me.lte2.Location = New System.Drawing.Point(248, 24)
        Me.lte2.Name = "lte2"
        Me.lte2.Size = New System.Drawing.Size(140, 18)
        Me.lte2.Text = "0"
        Me.lte2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt3
        '
        Me.lt3.Location = New System.Drawing.Point(4, 44)
        Me.lt3.Name = "lt3"
        Me.lt3.Size = New System.Drawing.Size(240, 18)
        Me.lt3.Text = ""
        '
        'lte3
        '
        Me.lte3.Location = New System.Drawing.Point(248, 44)
        Me.lte3.Name = "lte3"
        Me.lte3.Size = New System.Drawing.Size(140, 18)
        Me.lte3.Text = "0"
        Me.lte3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt4
        '
        Me.lt4.Location = New System.Drawing.Point(4, 64)
        Me.lt4.Name = "lt4"
        Me.lt4.Size = New System.Drawing.Size(240, 18)
        Me.lt4.Text = ""
        '
        'lte4
        '
        Me.lte4.Location = New System.Drawing.Point(248, 64)
        Me.lte4.Name = "lte4"
        Me.lte4.Size = New System.Drawing.Size(140, 18)
        Me.lte4.Text = "0"
        Me.lte4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt5
        '
        Me.lt5.Location = New System.Drawing.Point(4, 84)
        Me.lt5.Name = "lt5"
        Me.lt5.Size = New System.Drawing.Size(240, 18)
        Me.lt5.Text = ""
        '
        'lte5
        '
        Me.lte5.Location = New System.Drawing.Point(248, 84)
        Me.lte5.Name = "lte5"
        Me.lte5.Size = New System.Drawing.Size(140, 18)
        Me.lte5.Text = "0"
        Me.lte5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt6
        '
        Me.lt6.Location = New System.Drawing.Point(4, 104)
        Me.lt6.Name = "lt6"
        Me.lt6.Size = New System.Drawing.Size(240, 18)
        Me.lt6.Text = ""
        '
        'lte6
        '
        Me.lte6.Location = New System.Drawing.Point(248, 104)
        Me.lte6.Name = "lte6"
        Me.lte6.Size = New System.Drawing.Size(140, 18)
        Me.lte6.Text = "0"
        Me.lte6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt7
        '
        Me.lt7.Location = New System.Drawing.Point(4, 124)
        Me.lt7.Name = "lt7"
        Me.lt7.Size = New System.Drawing.Size(240, 18)
        Me.lt7.Text = ""
        '
        'lte7
        '
        Me.lte7.Location = New System.Drawing.Point(248, 124)
        Me.lte7.Name = "lte7"
        Me.lte7.Size = New System.Drawing.Size(140, 18)
        Me.lte7.Text = "0"
        Me.lte7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt8
        '
        Me.lt8.Location = New System.Drawing.Point(4, 144)
        Me.lt8.Name = "lt8"
        Me.lt8.Size = New System.Drawing.Size(240, 18)
        Me.lt8.Text = ""
        '
        'lte8
        '
        Me.lte8.Location = New System.Drawing.Point(248, 144)
        Me.lte8.Name = "lte8"
        Me.lte8.Size = New System.Drawing.Size(140, 18)
        Me.lte8.Text = "0"
        Me.lte8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt9
        '
        Me.lt9.Location = New System.Drawing.Point(4, 164)
        Me.lt9.Name = "lt9"
        Me.lt9.Size = New System.Drawing.Size(240, 18)
        Me.lt9.Text = ""
        '
        'lte9
        '
        Me.lte9.Location = New System.Drawing.Point(248, 164)
        Me.lte9.Name = "lte9"
        Me.lte9.Size = New System.Drawing.Size(140, 18)
        Me.lte9.Text = "0"
        Me.lte9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt10
        '
        Me.lt10.Location = New System.Drawing.Point(4, 184)
        Me.lt10.Name = "lt10"
        Me.lt10.Size = New System.Drawing.Size(240, 18)
        Me.lt10.Text = ""
        '
        'lte10
        '
        Me.lte10.Location = New System.Drawing.Point(248, 184)
        Me.lte10.Name = "lte10"
        Me.lte10.Size = New System.Drawing.Size(140, 18)
        Me.lte10.Text = "0"
        Me.lte10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt11
        '
        Me.lt11.Location = New System.Drawing.Point(4, 204)
        Me.lt11.Name = "lt11"
        Me.lt11.Size = New System.Drawing.Size(240, 18)
        Me.lt11.Text = ""
        '
        'lte11
        '
        Me.lte11.Location = New System.Drawing.Point(248, 204)
        Me.lte11.Name = "lte11"
        Me.lte11.Size = New System.Drawing.Size(140, 18)
        Me.lte11.Text = "0"
        Me.lte11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt12
        '
        Me.lt12.Location = New System.Drawing.Point(4, 224)
        Me.lt12.Name = "lt12"
        Me.lt12.Size = New System.Drawing.Size(240, 18)
        Me.lt12.Text = ""
        '
        'lte12
        '
        Me.lte12.Location = New System.Drawing.Point(248, 224)
        Me.lte12.Name = "lte12"
        Me.lte12.Size = New System.Drawing.Size(140, 18)
        Me.lte12.Text = "0"
        Me.lte12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt13
        '
        Me.lt13.Location = New System.Drawing.Point(4, 244)
        Me.lt13.Name = "lt13"
        Me.lt13.Size = New System.Drawing.Size(240, 18)
        Me.lt13.Text = ""
        '
        'lte13
        '
        Me.lte13.Location = New System.Drawing.Point(248, 244)
        Me.lte13.Name = "lte13"
        Me.lte13.Size = New System.Drawing.Size(140, 18)
        Me.lte13.Text = "0"
        Me.lte13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt14
        '
        Me.lt14.Location = New System.Drawing.Point(4, 264)
        Me.lt14.Name = "lt14"
        Me.lt14.Size = New System.Drawing.Size(240, 18)
        Me.lt14.Text = ""
        '
        'lte14
        '
        Me.lte14.Location = New System.Drawing.Point(248, 264)
        Me.lte14.Name = "lte14"
        Me.lte14.Size = New System.Drawing.Size(140, 18)
        Me.lte14.Text = "0"
        Me.lte14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt15
        '
        Me.lt15.Location = New System.Drawing.Point(4, 284)
        Me.lt15.Name = "lt15"
        Me.lt15.Size = New System.Drawing.Size(240, 18)
        Me.lt15.Text = ""
        '
        'lte15
        '
        Me.lte15.Location = New System.Drawing.Point(248, 284)
        Me.lte15.Name = "lte15"
        Me.lte15.Size = New System.Drawing.Size(140, 18)
        Me.lte15.Text = "0"
        Me.lte15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lt16
        '
        Me.lt16.Location = New System.Drawing.Point(4, 304)
        Me.lt16.Name = "lt16"
        Me.lt16.Size = New System.Drawing.Size(240, 18)
        Me.lt16.Text = ""
        '
        'lte16
        '
        Me.lte16.Location = New System.Drawing.Point(248, 304)
        Me.lte16.Name = "lte16"
        Me.lte16.Size = New System.Drawing.Size(140, 18)
        Me.lte16.Text = "0"
        Me.lte16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RventasNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 672)
        Me.PnlTotales.Controls.Add(Me.LblTit1)
        Me.PnlTotales.Controls.Add(Me.LblCampo1)
        Me.PnlTotales.Controls.Add(Me.LblTit2)
        Me.PnlTotales.Controls.Add(Me.LblCampo2)
        Me.PnlTotales.Controls.Add(Me.LblTit3)
        Me.PnlTotales.Controls.Add(Me.LblCampo3)
        Me.PnlTotales.Controls.Add(Me.LblTit4)
        Me.PnlTotales.Controls.Add(Me.LblCampo4)
        Me.PnlTotales.Controls.Add(Me.LblTit5)
        Me.PnlTotales.Controls.Add(Me.LblCampo5)
        Me.PnlTotales.Controls.Add(Me.LblTit6)
        Me.PnlTotales.Controls.Add(Me.LblCampo6)
        Me.PnlTotales.Controls.Add(Me.LblTit7)
        Me.PnlTotales.Controls.Add(Me.LblCampo7)
        Me.PnlTotales.Controls.Add(Me.LblTit8)
        Me.PnlTotales.Controls.Add(Me.LblCampo8)
        Me.PnlTotales.Controls.Add(Me.LblTit9)
        Me.PnlTotales.Controls.Add(Me.LblCampo9)
        Me.PnlTotales.Controls.Add(Me.LblTit10)
        Me.PnlTotales.Controls.Add(Me.LblCampo10)
        Me.PnlTotales.Controls.Add(Me.LblTit11)
        Me.PnlTotales.Controls.Add(Me.LblCampo11)
        Me.PnlTotales.Controls.Add(Me.LblTit12)
        Me.PnlTotales.Controls.Add(Me.LblCampo12)
        Me.PnlTotales.Controls.Add(Me.LblTit13)
        Me.PnlTotales.Controls.Add(Me.LblCampo13)
        Me.PnlTotales.Controls.Add(Me.LblTit14)
        Me.PnlTotales.Controls.Add(Me.LblCampo14)
        Me.PnlTotales.Controls.Add(Me.LblTit15)
        Me.PnlTotales.Controls.Add(Me.LblCampo15)
        Me.PnlTotales.Controls.Add(Me.LblTit16)
        Me.PnlTotales.Controls.Add(Me.LblCampo16)
        Me.PnlTotales.Controls.Add(Me.LblTit17)
        Me.PnlTotales.Controls.Add(Me.LblCampo17)
        Me.PnlTotales.Controls.Add(Me.LblTit18)
        Me.PnlTotales.Controls.Add(Me.LblCampo18)
        Me.PnlTotales.Controls.Add(Me.LblTit19)
        Me.PnlTotales.Controls.Add(Me.LblCampo19)
        Me.PnlTotales.Controls.Add(Me.LblTit20)
        Me.PnlTotales.Controls.Add(Me.LblCampo20)
        Me.PnlTotales.Controls.Add(Me.LblTit21)
        Me.PnlTotales.Controls.Add(Me.LblCampo21)
        Me.PnlTotales.Controls.Add(Me.LblTit22)
        Me.PnlTotales.Controls.Add(Me.LblCampo22)
        Me.PnlTotales.Controls.Add(Me.LblTit23)
        Me.PnlTotales.Controls.Add(Me.LblCampo23)
        Me.PnlTotales.Controls.Add(Me.LblCampo24)
        Me.PnlFiscal.Controls.Add(Me.lt1)
        Me.PnlFiscal.Controls.Add(Me.lte1)
        Me.PnlFiscal.Controls.Add(Me.lt2)
        Me.PnlFiscal.Controls.Add(Me.lte2)
        Me.PnlFiscal.Controls.Add(Me.lt3)
        Me.PnlFiscal.Controls.Add(Me.lte3)
        Me.PnlFiscal.Controls.Add(Me.lt4)
        Me.PnlFiscal.Controls.Add(Me.lte4)
        Me.PnlFiscal.Controls.Add(Me.lt5)
        Me.PnlFiscal.Controls.Add(Me.lte5)
        Me.PnlFiscal.Controls.Add(Me.lt6)
        Me.PnlFiscal.Controls.Add(Me.lte6)
        Me.PnlFiscal.Controls.Add(Me.lt7)
        Me.PnlFiscal.Controls.Add(Me.lte7)
        Me.PnlFiscal.Controls.Add(Me.lt8)
        Me.PnlFiscal.Controls.Add(Me.lte8)
        Me.PnlFiscal.Controls.Add(Me.lt9)
        Me.PnlFiscal.Controls.Add(Me.lte9)
        Me.PnlFiscal.Controls.Add(Me.lt10)
        Me.PnlFiscal.Controls.Add(Me.lte10)
        Me.PnlFiscal.Controls.Add(Me.lt11)
        Me.PnlFiscal.Controls.Add(Me.lte11)
        Me.PnlFiscal.Controls.Add(Me.lt12)
        Me.PnlFiscal.Controls.Add(Me.lte12)
        Me.PnlFiscal.Controls.Add(Me.lt13)
        Me.PnlFiscal.Controls.Add(Me.lte13)
        Me.PnlFiscal.Controls.Add(Me.lt14)
        Me.PnlFiscal.Controls.Add(Me.lte14)
        Me.PnlFiscal.Controls.Add(Me.lt15)
        Me.PnlFiscal.Controls.Add(Me.lte15)
        Me.PnlFiscal.Controls.Add(Me.lt16)
        Me.PnlFiscal.Controls.Add(Me.lte16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbMoving)
        Me.Controls.Add(Me.Date1)
        Me.Controls.Add(Me.Date2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCriterio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lblmoneda)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.lblOpcione)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.PnlTotales)
        Me.Controls.Add(Me.PnlFiscal)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "RventasNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Reporte de Documentos"
        CType(Me.Db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImprimirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeTotalGeneralYFiscalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteDeUtilidadOGananciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportePropinas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuServiciosMesoneros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubDepartamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbMoving As System.Windows.Forms.ComboBox
    Friend WithEvents Date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCriterio As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Lblmoneda As System.Windows.Forms.Label
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents lblOpcione As System.Windows.Forms.Label
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents PnlTotales As System.Windows.Forms.Panel
    Friend WithEvents PnlFiscal As System.Windows.Forms.Panel
    Friend WithEvents LblTit1 As System.Windows.Forms.Label
    Friend WithEvents LblCampo1 As System.Windows.Forms.Label
    Friend WithEvents LblTit2 As System.Windows.Forms.Label
    Friend WithEvents LblCampo2 As System.Windows.Forms.Label
    Friend WithEvents LblTit3 As System.Windows.Forms.Label
    Friend WithEvents LblCampo3 As System.Windows.Forms.Label
    Friend WithEvents LblTit4 As System.Windows.Forms.Label
    Friend WithEvents LblCampo4 As System.Windows.Forms.Label
    Friend WithEvents LblTit5 As System.Windows.Forms.Label
    Friend WithEvents LblCampo5 As System.Windows.Forms.Label
    Friend WithEvents LblTit6 As System.Windows.Forms.Label
    Friend WithEvents LblCampo6 As System.Windows.Forms.Label
    Friend WithEvents LblTit7 As System.Windows.Forms.Label
    Friend WithEvents LblCampo7 As System.Windows.Forms.Label
    Friend WithEvents LblTit8 As System.Windows.Forms.Label
    Friend WithEvents LblCampo8 As System.Windows.Forms.Label
    Friend WithEvents LblTit9 As System.Windows.Forms.Label
    Friend WithEvents LblCampo9 As System.Windows.Forms.Label
    Friend WithEvents LblTit10 As System.Windows.Forms.Label
    Friend WithEvents LblCampo10 As System.Windows.Forms.Label
    Friend WithEvents LblTit11 As System.Windows.Forms.Label
    Friend WithEvents LblCampo11 As System.Windows.Forms.Label
    Friend WithEvents LblTit12 As System.Windows.Forms.Label
    Friend WithEvents LblCampo12 As System.Windows.Forms.Label
    Friend WithEvents LblTit13 As System.Windows.Forms.Label
    Friend WithEvents LblCampo13 As System.Windows.Forms.Label
    Friend WithEvents LblTit14 As System.Windows.Forms.Label
    Friend WithEvents LblCampo14 As System.Windows.Forms.Label
    Friend WithEvents LblTit15 As System.Windows.Forms.Label
    Friend WithEvents LblCampo15 As System.Windows.Forms.Label
    Friend WithEvents LblTit16 As System.Windows.Forms.Label
    Friend WithEvents LblCampo16 As System.Windows.Forms.Label
    Friend WithEvents LblTit17 As System.Windows.Forms.Label
    Friend WithEvents LblCampo17 As System.Windows.Forms.Label
    Friend WithEvents LblTit18 As System.Windows.Forms.Label
    Friend WithEvents LblCampo18 As System.Windows.Forms.Label
    Friend WithEvents LblTit19 As System.Windows.Forms.Label
    Friend WithEvents LblCampo19 As System.Windows.Forms.Label
    Friend WithEvents LblTit20 As System.Windows.Forms.Label
    Friend WithEvents LblCampo20 As System.Windows.Forms.Label
    Friend WithEvents LblTit21 As System.Windows.Forms.Label
    Friend WithEvents LblCampo21 As System.Windows.Forms.Label
    Friend WithEvents LblTit22 As System.Windows.Forms.Label
    Friend WithEvents LblCampo22 As System.Windows.Forms.Label
    Friend WithEvents LblTit23 As System.Windows.Forms.Label
    Friend WithEvents LblCampo23 As System.Windows.Forms.Label
    Friend WithEvents LblCampo24 As System.Windows.Forms.Label
    Friend WithEvents lt1 As System.Windows.Forms.Label
    Friend WithEvents lte1 As System.Windows.Forms.Label
    Friend WithEvents lt2 As System.Windows.Forms.Label
    Friend WithEvents lte2 As System.Windows.Forms.Label
    Friend WithEvents lt3 As System.Windows.Forms.Label
    Friend WithEvents lte3 As System.Windows.Forms.Label
    Friend WithEvents lt4 As System.Windows.Forms.Label
    Friend WithEvents lte4 As System.Windows.Forms.Label
    Friend WithEvents lt5 As System.Windows.Forms.Label
    Friend WithEvents lte5 As System.Windows.Forms.Label
    Friend WithEvents lt6 As System.Windows.Forms.Label
    Friend WithEvents lte6 As System.Windows.Forms.Label
    Friend WithEvents lt7 As System.Windows.Forms.Label
    Friend WithEvents lte7 As System.Windows.Forms.Label
    Friend WithEvents lt8 As System.Windows.Forms.Label
    Friend WithEvents lte8 As System.Windows.Forms.Label
    Friend WithEvents lt9 As System.Windows.Forms.Label
    Friend WithEvents lte9 As System.Windows.Forms.Label
    Friend WithEvents lt10 As System.Windows.Forms.Label
    Friend WithEvents lte10 As System.Windows.Forms.Label
    Friend WithEvents lt11 As System.Windows.Forms.Label
    Friend WithEvents lte11 As System.Windows.Forms.Label
    Friend WithEvents lt12 As System.Windows.Forms.Label
    Friend WithEvents lte12 As System.Windows.Forms.Label
    Friend WithEvents lt13 As System.Windows.Forms.Label
    Friend WithEvents lte13 As System.Windows.Forms.Label
    Friend WithEvents lt14 As System.Windows.Forms.Label
    Friend WithEvents lte14 As System.Windows.Forms.Label
    Friend WithEvents lt15 As System.Windows.Forms.Label
    Friend WithEvents lte15 As System.Windows.Forms.Label
    Friend WithEvents lt16 As System.Windows.Forms.Label
    Friend WithEvents lte16 As System.Windows.Forms.Label
End Class

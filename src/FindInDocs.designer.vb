<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindInDocs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindInDocs))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlopciones = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TodosLosSerialesEnElRangoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnSerialEspecificoEnElRangoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.txtbusqueda = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlfind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlprint = New System.Windows.Forms.ToolStripButton()
        Me.tlexports = New System.Windows.Forms.ToolStripButton()
        Me.btnpdf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(563, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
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
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlopciones, Me.lblestado, Me.txtbusqueda, Me.ToolStripSeparator5, Me.tlfind, Me.ToolStripSeparator4, Me.ToolStripSeparator6, Me.tlprint, Me.tlexports, Me.btnpdf, Me.ToolStripComboBox1, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(563, 39)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlopciones
        '
        Me.tlopciones.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlopciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TodosLosSerialesEnElRangoToolStripMenuItem, Me.ToolStripSeparator1, Me.UnSerialEspecificoEnElRangoToolStripMenuItem, Me.ServiciosToolStripMenuItem})
        Me.tlopciones.Image = My.Resources.Resources.application_view_list
        Me.tlopciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlopciones.Name = "tlopciones"
        Me.tlopciones.Size = New System.Drawing.Size(45, 36)
        Me.tlopciones.Text = "Nuevo"
        Me.tlopciones.ToolTipText = "Nueva Busqueda"
        '
        'TodosLosSerialesEnElRangoToolStripMenuItem
        '
        Me.TodosLosSerialesEnElRangoToolStripMenuItem.Name = "TodosLosSerialesEnElRangoToolStripMenuItem"
        Me.TodosLosSerialesEnElRangoToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.TodosLosSerialesEnElRangoToolStripMenuItem.Text = "Todos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(132, 6)
        '
        'UnSerialEspecificoEnElRangoToolStripMenuItem
        '
        Me.UnSerialEspecificoEnElRangoToolStripMenuItem.Name = "UnSerialEspecificoEnElRangoToolStripMenuItem"
        Me.UnSerialEspecificoEnElRangoToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.UnSerialEspecificoEnElRangoToolStripMenuItem.Text = "Productos"
        '
        'ServiciosToolStripMenuItem
        '
        Me.ServiciosToolStripMenuItem.Name = "ServiciosToolStripMenuItem"
        Me.ServiciosToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ServiciosToolStripMenuItem.Text = "Servicios"
        '
        'lblestado
        '
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(45, 36)
        Me.lblestado.Text = "Todos"
        '
        'txtbusqueda
        '
        Me.txtbusqueda.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbusqueda.Name = "txtbusqueda"
        Me.txtbusqueda.Size = New System.Drawing.Size(120, 39)
        Me.txtbusqueda.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlfind
        '
        Me.tlfind.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tlfind.Image = My.Resources.Resources.application_form_magnify
        Me.tlfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Size = New System.Drawing.Size(94, 36)
        Me.tlfind.Text = "Encontrar"
        Me.tlfind.ToolTipText = "Buscar consulta"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlprint
        '
        Me.tlprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlprint.Enabled = False
        Me.tlprint.Image = My.Resources.Resources.printer
        Me.tlprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprint.Name = "tlprint"
        Me.tlprint.Size = New System.Drawing.Size(36, 36)
        Me.tlprint.Text = "Imprimir"
        Me.tlprint.ToolTipText = "Imprimir Resultados"
        '
        'tlexports
        '
        Me.tlexports.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlexports.Enabled = False
        Me.tlexports.Image = My.Resources.Resources.arrow_switch
        Me.tlexports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexports.Name = "tlexports"
        Me.tlexports.Size = New System.Drawing.Size(36, 36)
        Me.tlexports.ToolTipText = "Exportar Resultados"
        '
        'btnpdf
        '
        Me.btnpdf.Enabled = False
        Me.btnpdf.Image = My.Resources.Resources.pdficon
        Me.btnpdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnpdf.Name = "btnpdf"
        Me.btnpdf.Size = New System.Drawing.Size(36, 36)
        Me.btnpdf.ToolTipText = "Exportar Resultado en PDF"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(6, 39)
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(69, 36)
        Me.tlexit.Text = "Salir"
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(563, 345)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblp5, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl5, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblp4, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblp3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblp2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblp1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 308)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.44444!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.55556!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(557, 34)
        Me.TableLayoutPanel2.TabIndex = 45
        '
        'lblp4
        '
        Me.lblp4.AutoSize = True
        Me.lblp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp4.Location = New System.Drawing.Point(336, 15)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp4.Size = New System.Drawing.Size(105, 19)
        Me.lblp4.TabIndex = 21
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.AutoSize = True
        Me.lblp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp3.Location = New System.Drawing.Point(225, 15)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp3.Size = New System.Drawing.Size(105, 19)
        Me.lblp3.TabIndex = 20
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.AutoSize = True
        Me.lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp2.Location = New System.Drawing.Point(114, 15)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp2.Size = New System.Drawing.Size(105, 19)
        Me.lblp2.TabIndex = 19
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl4.Location = New System.Drawing.Point(336, 0)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(105, 15)
        Me.lbl4.TabIndex = 3
        Me.lbl4.Text = "Label4"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl3.Location = New System.Drawing.Point(225, 0)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(105, 15)
        Me.lbl3.TabIndex = 2
        Me.lbl3.Text = "Label3"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl2.Location = New System.Drawing.Point(114, 0)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(105, 15)
        Me.lbl2.TabIndex = 1
        Me.lbl2.Text = "Label2"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl1.Location = New System.Drawing.Point(3, 0)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(105, 15)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Label1"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp1
        '
        Me.lblp1.AutoSize = True
        Me.lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp1.Location = New System.Drawing.Point(3, 15)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp1.Size = New System.Drawing.Size(105, 19)
        Me.lblp1.TabIndex = 18
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 3)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(557, 299)
        Me.db1.TabIndex = 9
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl5.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lbl5.Location = New System.Drawing.Point(447, 0)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(107, 15)
        Me.lbl5.TabIndex = 13
        Me.lbl5.Text = "Label4"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblp5
        '
        Me.lblp5.AutoSize = True
        Me.lblp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp5.Location = New System.Drawing.Point(447, 15)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp5.Size = New System.Drawing.Size(107, 19)
        Me.lblp5.TabIndex = 22
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FindInDocs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 408)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FindInDocs"
        Me.Text = "Encontrar Productos o Servicios"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents txtbusqueda As ToolStripTextBox
    Friend WithEvents tlfind As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tlexports As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents tlprint As ToolStripButton
    Friend WithEvents ToolStripComboBox1 As ToolStripSeparator
    Friend WithEvents lblestado As ToolStripLabel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents db1 As DataGridView
    Friend WithEvents btnpdf As ToolStripButton
    Friend WithEvents tlopciones As ToolStripDropDownButton
    Friend WithEvents TodosLosSerialesEnElRangoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnSerialEspecificoEnElRangoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ServiciosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tlexit As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents lblp4 As Label
    Friend WithEvents lblp3 As Label
    Friend WithEvents lblp2 As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents lbl3 As Label
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl1 As Label
    Friend WithEvents lblp1 As Label
    Friend WithEvents lblp5 As Label
    Friend WithEvents lbl5 As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComandasPantalla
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComandasPantalla))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MostrarTodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloComandaAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloComandaBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloComandaCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloComandaDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloComandaEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodasLasComandasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txt1 = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.bt1 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblcontrol = New System.Windows.Forms.Label()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.LblCuenta = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.MostrarTodasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(731, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem, Me.ToolStripSeparator1})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(112, 6)
        '
        'MostrarTodasToolStripMenuItem
        '
        Me.MostrarTodasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoloComandaAToolStripMenuItem, Me.SoloComandaBToolStripMenuItem, Me.SoloComandaCToolStripMenuItem, Me.SoloComandaDToolStripMenuItem, Me.SoloComandaEToolStripMenuItem, Me.TodasLasComandasToolStripMenuItem})
        Me.MostrarTodasToolStripMenuItem.Name = "MostrarTodasToolStripMenuItem"
        Me.MostrarTodasToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.MostrarTodasToolStripMenuItem.Text = "Mostrar"
        '
        'SoloComandaAToolStripMenuItem
        '
        Me.SoloComandaAToolStripMenuItem.Name = "SoloComandaAToolStripMenuItem"
        Me.SoloComandaAToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SoloComandaAToolStripMenuItem.Text = "Solo Comanda A"
        '
        'SoloComandaBToolStripMenuItem
        '
        Me.SoloComandaBToolStripMenuItem.Name = "SoloComandaBToolStripMenuItem"
        Me.SoloComandaBToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SoloComandaBToolStripMenuItem.Text = "Solo Comanda B"
        '
        'SoloComandaCToolStripMenuItem
        '
        Me.SoloComandaCToolStripMenuItem.Name = "SoloComandaCToolStripMenuItem"
        Me.SoloComandaCToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SoloComandaCToolStripMenuItem.Text = "Solo Comanda C"
        '
        'SoloComandaDToolStripMenuItem
        '
        Me.SoloComandaDToolStripMenuItem.Name = "SoloComandaDToolStripMenuItem"
        Me.SoloComandaDToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SoloComandaDToolStripMenuItem.Text = "Solo Comanda D"
        '
        'SoloComandaEToolStripMenuItem
        '
        Me.SoloComandaEToolStripMenuItem.Name = "SoloComandaEToolStripMenuItem"
        Me.SoloComandaEToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SoloComandaEToolStripMenuItem.Text = "Solo Comanda E"
        '
        'TodasLasComandasToolStripMenuItem
        '
        Me.TodasLasComandasToolStripMenuItem.Checked = True
        Me.TodasLasComandasToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TodasLasComandasToolStripMenuItem.Name = "TodasLasComandasToolStripMenuItem"
        Me.TodasLasComandasToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TodasLasComandasToolStripMenuItem.Text = "Todas las Comandas"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txt1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 69.5538!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.44619!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(731, 412)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txt1
        '
        Me.txt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt1.Location = New System.Drawing.Point(3, 289)
        Me.txt1.MaxLength = 255
        Me.txt1.Multiline = True
        Me.txt1.Name = "txt1"
        Me.txt1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt1.Size = New System.Drawing.Size(589, 120)
        Me.txt1.TabIndex = 2
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column3, Me.Column1, Me.Column2, Me.Column4, Me.Column5})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 3)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersWidth = 10
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(589, 280)
        Me.db1.TabIndex = 1
        '
        'Column6
        '
        Me.Column6.HeaderText = "Fecha"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 70
        '
        'Column3
        '
        Me.Column3.HeaderText = "Hora"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "Pr."
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 35
        '
        'Column2
        '
        Me.Column2.HeaderText = "Mensaje"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 250
        '
        'Column4
        '
        Me.Column4.HeaderText = "Varios"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "CF"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.bt1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(598, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(130, 280)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Image = My.Resources.Resources.door_out
        Me.Button3.Location = New System.Drawing.Point(3, 213)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(124, 64)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Salir F8"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'bt1
        '
        Me.bt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bt1.Image = My.Resources.Resources.accept
        Me.bt1.Location = New System.Drawing.Point(3, 3)
        Me.bt1.Name = "bt1"
        Me.bt1.Size = New System.Drawing.Size(124, 64)
        Me.bt1.TabIndex = 0
        Me.bt1.Text = "Despachar"
        Me.bt1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bt1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Button1.Image = My.Resources.Resources.application_delete
        Me.Button1.Location = New System.Drawing.Point(3, 73)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 64)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Anular Despacho"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Image = My.Resources.Resources.cross
        Me.Button2.Location = New System.Drawing.Point(3, 143)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(124, 64)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Eliminar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcontrol)
        Me.Panel1.Controls.Add(Me.lblestado)
        Me.Panel1.Controls.Add(Me.LblCuenta)
        Me.Panel1.Controls.Add(Me.lblubica)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(598, 289)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(130, 120)
        Me.Panel1.TabIndex = 4
        '
        'lblcontrol
        '
        Me.lblcontrol.AutoSize = True
        Me.lblcontrol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcontrol.ForeColor = System.Drawing.Color.Blue
        Me.lblcontrol.Location = New System.Drawing.Point(4, 34)
        Me.lblcontrol.Name = "lblcontrol"
        Me.lblcontrol.Size = New System.Drawing.Size(64, 13)
        Me.lblcontrol.TabIndex = 5
        Me.lblcontrol.Text = "Ubicación"
        Me.lblcontrol.Visible = False
        '
        'lblestado
        '
        Me.lblestado.AutoSize = True
        Me.lblestado.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.Red
        Me.lblestado.Location = New System.Drawing.Point(4, 86)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(86, 19)
        Me.lblestado.TabIndex = 4
        Me.lblestado.Text = "Ubicación"
        '
        'LblCuenta
        '
        Me.LblCuenta.AutoSize = True
        Me.LblCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCuenta.ForeColor = System.Drawing.Color.Blue
        Me.LblCuenta.Location = New System.Drawing.Point(4, 73)
        Me.LblCuenta.Name = "LblCuenta"
        Me.LblCuenta.Size = New System.Drawing.Size(64, 13)
        Me.LblCuenta.TabIndex = 3
        Me.LblCuenta.Text = "Ubicación"
        '
        'lblubica
        '
        Me.lblubica.AutoSize = True
        Me.lblubica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.ForeColor = System.Drawing.Color.Blue
        Me.lblubica.Location = New System.Drawing.Point(2, 21)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(64, 13)
        Me.lblubica.TabIndex = 2
        Me.lblubica.Text = "Ubicación"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Cuenta"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ubicación"
        '
        'Timer1
        '
        Me.Timer1.Interval = 20000
        '
        'ComandasPantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 436)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "ComandasPantalla"
        Me.Text = "Bandeja de Ordenes"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents db1 As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txt1 As TextBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents bt1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblestado As Label
    Friend WithEvents LblCuenta As Label
    Friend WithEvents lblubica As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblcontrol As Label
    Friend WithEvents MostrarTodasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloComandaEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TodasLasComandasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloComandaAToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloComandaBToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloComandaCToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SoloComandaDToolStripMenuItem As ToolStripMenuItem
End Class

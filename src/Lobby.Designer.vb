<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lobby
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lobby))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprinist = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlupdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnctas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CuentaEstandarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CuentaAnonimaRápidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlopcon = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ReservacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HabitacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlReservIncompletas = New System.Windows.Forms.ToolStripButton()
        Me.TlreservaHospedados = New System.Windows.Forms.ToolStripButton()
        Me.tlResrvasporFianlizar = New System.Windows.Forms.ToolStripButton()
        Me.tlReservasFianlizadas = New System.Windows.Forms.ToolStripButton()
        Me.tlhabFree = New System.Windows.Forms.ToolStripButton()
        Me.TlhabBusy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbldigalo = New System.Windows.Forms.Label()
        Me.lblseto = New System.Windows.Forms.Label()
        Me.lblinmuebles = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.tlreserrocs = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(774, 24)
        Me.MenuStrip1.TabIndex = 139
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarListadoToolStripMenuItem, Me.mnuprinist, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ExportarListadoToolStripMenuItem.Text = "Exportar Listado"
        '
        'mnuprinist
        '
        Me.mnuprinist.Name = "mnuprinist"
        Me.mnuprinist.Size = New System.Drawing.Size(158, 22)
        Me.mnuprinist.Text = "Imprimir listado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlupdate, Me.ToolStripSeparator3, Me.mnctas, Me.ToolStripSeparator5, Me.tlopcon, Me.ToolStripSeparator4, Me.tlReservIncompletas, Me.tlreserrocs, Me.TlreservaHospedados, Me.tlResrvasporFianlizar, Me.tlReservasFianlizadas, Me.tlhabFree, Me.TlhabBusy, Me.ToolStripSeparator8, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(774, 39)
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlupdate
        '
        Me.tlupdate.Image = Global.Hotel.My.Resources.Resources.control_repeat
        Me.tlupdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupdate.Name = "tlupdate"
        Me.tlupdate.Size = New System.Drawing.Size(100, 36)
        Me.tlupdate.Text = "Actualizar"
        Me.tlupdate.ToolTipText = "Actualiza"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnctas
        '
        Me.mnctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CuentaEstandarToolStripMenuItem, Me.CuentaAnonimaRápidaToolStripMenuItem})
        Me.mnctas.Image = Global.Hotel.My.Resources.Resources.page_white
        Me.mnctas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnctas.Name = "mnctas"
        Me.mnctas.Size = New System.Drawing.Size(164, 36)
        Me.mnctas.Text = "Nueva Reservación"
        Me.mnctas.ToolTipText = "Nueva  Reserva"
        '
        'CuentaEstandarToolStripMenuItem
        '
        Me.CuentaEstandarToolStripMenuItem.Name = "CuentaEstandarToolStripMenuItem"
        Me.CuentaEstandarToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.CuentaEstandarToolStripMenuItem.Text = "Reserva Normal"
        '
        'CuentaAnonimaRápidaToolStripMenuItem
        '
        Me.CuentaAnonimaRápidaToolStripMenuItem.Name = "CuentaAnonimaRápidaToolStripMenuItem"
        Me.CuentaAnonimaRápidaToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.CuentaAnonimaRápidaToolStripMenuItem.Text = "Reserva Anonima (Ultra Rápida)"
        Me.CuentaAnonimaRápidaToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlopcon
        '
        Me.tlopcon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReservacionesToolStripMenuItem, Me.HabitacionesToolStripMenuItem})
        Me.tlopcon.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.tlopcon.Image = Global.Hotel.My.Resources.Resources.espec
        Me.tlopcon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlopcon.Name = "tlopcon"
        Me.tlopcon.Size = New System.Drawing.Size(154, 36)
        Me.tlopcon.Text = "Reservaciones"
        Me.tlopcon.ToolTipText = "Todas las Reservas"
        '
        'ReservacionesToolStripMenuItem
        '
        Me.ReservacionesToolStripMenuItem.Name = "ReservacionesToolStripMenuItem"
        Me.ReservacionesToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.ReservacionesToolStripMenuItem.Text = "Reservaciones"
        '
        'HabitacionesToolStripMenuItem
        '
        Me.HabitacionesToolStripMenuItem.Name = "HabitacionesToolStripMenuItem"
        Me.HabitacionesToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.HabitacionesToolStripMenuItem.Text = "Habitaciones"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlReservIncompletas
        '
        Me.tlReservIncompletas.Image = Global.Hotel.My.Resources.Resources._error
        Me.tlReservIncompletas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlReservIncompletas.Name = "tlReservIncompletas"
        Me.tlReservIncompletas.Size = New System.Drawing.Size(36, 36)
        Me.tlReservIncompletas.ToolTipText = "Reservas Incompletas"
        '
        'TlreservaHospedados
        '
        Me.TlreservaHospedados.Image = Global.Hotel.My.Resources.Resources.flag_green
        Me.TlreservaHospedados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlreservaHospedados.Name = "TlreservaHospedados"
        Me.TlreservaHospedados.Size = New System.Drawing.Size(36, 36)
        Me.TlreservaHospedados.ToolTipText = "Reservas ya Registrados y Hospedados"
        '
        'tlResrvasporFianlizar
        '
        Me.tlResrvasporFianlizar.Image = Global.Hotel.My.Resources.Resources.flag_orange
        Me.tlResrvasporFianlizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlResrvasporFianlizar.Name = "tlResrvasporFianlizar"
        Me.tlResrvasporFianlizar.Size = New System.Drawing.Size(36, 36)
        Me.tlResrvasporFianlizar.ToolTipText = "Reservas por finalizar o demoradas"
        '
        'tlReservasFianlizadas
        '
        Me.tlReservasFianlizadas.Image = Global.Hotel.My.Resources.Resources.flag_pink
        Me.tlReservasFianlizadas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlReservasFianlizadas.Name = "tlReservasFianlizadas"
        Me.tlReservasFianlizadas.Size = New System.Drawing.Size(36, 36)
        Me.tlReservasFianlizadas.ToolTipText = "Reservas Finalziadas"
        '
        'tlhabFree
        '
        Me.tlhabFree.Image = Global.Hotel.My.Resources.Resources.habfree
        Me.tlhabFree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlhabFree.Name = "tlhabFree"
        Me.tlhabFree.Size = New System.Drawing.Size(36, 36)
        Me.tlhabFree.ToolTipText = "Habitaciones Libres"
        Me.tlhabFree.Visible = False
        '
        'TlhabBusy
        '
        Me.TlhabBusy.Image = Global.Hotel.My.Resources.Resources.habbusy
        Me.TlhabBusy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TlhabBusy.Name = "TlhabBusy"
        Me.TlhabBusy.Size = New System.Drawing.Size(36, 36)
        Me.TlhabBusy.ToolTipText = "Habitaciones Ocupadas"
        Me.TlhabBusy.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.Hotel.My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblinmuebles, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(774, 448)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel2.Controls.Add(Me.lbldigalo)
        Me.Panel2.Controls.Add(Me.lblseto)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(768, 25)
        Me.Panel2.TabIndex = 12
        '
        'lbldigalo
        '
        Me.lbldigalo.AutoSize = True
        Me.lbldigalo.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbldigalo.ForeColor = System.Drawing.Color.Gold
        Me.lbldigalo.Location = New System.Drawing.Point(9, 2)
        Me.lbldigalo.Name = "lbldigalo"
        Me.lbldigalo.Size = New System.Drawing.Size(108, 20)
        Me.lbldigalo.TabIndex = 583
        Me.lbldigalo.Text = "0 Encontradas"
        '
        'lblseto
        '
        Me.lblseto.AutoSize = True
        Me.lblseto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblseto.ForeColor = System.Drawing.Color.Gold
        Me.lblseto.Location = New System.Drawing.Point(541, 2)
        Me.lblseto.Name = "lblseto"
        Me.lblseto.Size = New System.Drawing.Size(15, 17)
        Me.lblseto.TabIndex = 582
        Me.lblseto.Text = "0"
        Me.lblseto.Visible = False
        '
        'lblinmuebles
        '
        Me.lblinmuebles.AutoSize = True
        Me.lblinmuebles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinmuebles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblinmuebles.Location = New System.Drawing.Point(3, 426)
        Me.lblinmuebles.Name = "lblinmuebles"
        Me.lblinmuebles.Size = New System.Drawing.Size(139, 15)
        Me.lblinmuebles.TabIndex = 9
        Me.lblinmuebles.Text = "Listado de Proveedores "
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 34)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(768, 389)
        Me.db1.TabIndex = 7
        '
        'tlreserrocs
        '
        Me.tlreserrocs.Image = Global.Hotel.My.Resources.Resources.ticke
        Me.tlreserrocs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlreserrocs.Name = "tlreserrocs"
        Me.tlreserrocs.Size = New System.Drawing.Size(36, 36)
        Me.tlreserrocs.ToolTipText = "Reservas en Proceso"
        '
        'Lobby
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 511)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Lobby"
        Me.Text = "Lobby Principal"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuprinist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlReservIncompletas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblinmuebles As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents TlreservaHospedados As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlupdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblseto As System.Windows.Forms.Label
    Friend WithEvents lbldigalo As System.Windows.Forms.Label
    Friend WithEvents tlResrvasporFianlizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlReservasFianlizadas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnctas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CuentaEstandarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentaAnonimaRápidaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlopcon As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ReservacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HabitacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlhabBusy As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlhabFree As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlreserrocs As System.Windows.Forms.ToolStripButton
End Class

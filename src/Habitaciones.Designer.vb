<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Habitaciones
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
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.pnldetalle = New System.Windows.Forms.Panel()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblreserva = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbnrocamas = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdes = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbubica = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtubicainf = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nbed = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbplan = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbstatus = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbclean = New System.Windows.Forms.ComboBox()
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.lblencontradas = New System.Windows.Forms.Label()
        Me.lblllamada = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevo = New System.Windows.Forms.ToolStripButton()
        Me.tleditar = New System.Windows.Forms.ToolStripButton()
        Me.tlguardar = New System.Windows.Forms.ToolStripButton()
        Me.tlcancelar = New System.Windows.Forms.ToolStripButton()
        Me.tleliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tllote = New System.Windows.Forms.ToolStripButton()
        Me.tlimagen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlseleccionar = New System.Windows.Forms.ToolStripButton()
        Me.tlsalir = New System.Windows.Forms.ToolStripButton()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnldetalle.SuspendLayout()
        CType(Me.nbed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.MultiSelect = False
        Me.db1.RowHeadersVisible = False
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.db1.TabIndex = 2
        Me.db1.Name = "db1"
        '
        'pnldetalle
        '
        Me.pnldetalle.Controls.Add(Me.lblcode)
        Me.pnldetalle.Controls.Add(Me.lblreserva)
        Me.pnldetalle.Controls.Add(Me.Label2)
        Me.pnldetalle.Controls.Add(Me.cmbtipo)
        Me.pnldetalle.Controls.Add(Me.Label3)
        Me.pnldetalle.Controls.Add(Me.cmbnrocamas)
        Me.pnldetalle.Controls.Add(Me.Label4)
        Me.pnldetalle.Controls.Add(Me.txtdes)
        Me.pnldetalle.Controls.Add(Me.Label5)
        Me.pnldetalle.Controls.Add(Me.cmbubica)
        Me.pnldetalle.Controls.Add(Me.Label6)
        Me.pnldetalle.Controls.Add(Me.txtubicainf)
        Me.pnldetalle.Controls.Add(Me.Label7)
        Me.pnldetalle.Controls.Add(Me.nbed)
        Me.pnldetalle.Controls.Add(Me.Label8)
        Me.pnldetalle.Controls.Add(Me.cmbplan)
        Me.pnldetalle.Controls.Add(Me.Label9)
        Me.pnldetalle.Controls.Add(Me.cmbstatus)
        Me.pnldetalle.Controls.Add(Me.Label10)
        Me.pnldetalle.Controls.Add(Me.cmbclean)
        Me.pnldetalle.Controls.Add(Me.pbpicture)
        Me.pnldetalle.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnldetalle.Size = New System.Drawing.Size(340, 400)
        Me.pnldetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnldetalle.TabIndex = 3
        Me.pnldetalle.Name = "pnldetalle"
        '
        'lblcode
        '
        Me.lblcode.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold)
        Me.lblcode.ForeColor = System.Drawing.Color.Maroon
        Me.lblcode.Location = New System.Drawing.Point(10, 8)
        Me.lblcode.Size = New System.Drawing.Size(230, 25)
        Me.lblcode.Text = ""
        Me.lblcode.Name = "lblcode"
        '
        'lblreserva
        '
        Me.lblreserva.Location = New System.Drawing.Point(240, 12)
        Me.lblreserva.Size = New System.Drawing.Size(95, 20)
        Me.lblreserva.Text = ""
        Me.lblreserva.Name = "lblreserva"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 44)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "Tipo"
        Me.Label2.Name = "Label2"
        '
        'cmbtipo
        '
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Location = New System.Drawing.Point(125, 41)
        Me.cmbtipo.Size = New System.Drawing.Size(190, 23)
        Me.cmbtipo.Name = "cmbtipo"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 74)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Text = "Categoría"
        Me.Label3.Name = "Label3"
        '
        'cmbnrocamas
        '
        Me.cmbnrocamas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnrocamas.Location = New System.Drawing.Point(125, 71)
        Me.cmbnrocamas.Size = New System.Drawing.Size(190, 23)
        Me.cmbnrocamas.Name = "cmbnrocamas"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 104)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "Descripción"
        Me.Label4.Name = "Label4"
        '
        'txtdes
        '
        Me.txtdes.Location = New System.Drawing.Point(125, 101)
        Me.txtdes.Size = New System.Drawing.Size(200, 23)
        Me.txtdes.MaxLength = 60
        Me.txtdes.Name = "txtdes"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 134)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Text = "Ubicación"
        Me.Label5.Name = "Label5"
        '
        'cmbubica
        '
        Me.cmbubica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbubica.Location = New System.Drawing.Point(125, 131)
        Me.cmbubica.Size = New System.Drawing.Size(190, 23)
        Me.cmbubica.Name = "cmbubica"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 164)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Text = "Detalle ubicación"
        Me.Label6.Name = "Label6"
        '
        'txtubicainf
        '
        Me.txtubicainf.Location = New System.Drawing.Point(125, 161)
        Me.txtubicainf.Size = New System.Drawing.Size(200, 23)
        Me.txtubicainf.MaxLength = 60
        Me.txtubicainf.Name = "txtubicainf"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 194)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Text = "Nro. de camas"
        Me.Label7.Name = "Label7"
        '
        'nbed
        '
        Me.nbed.Location = New System.Drawing.Point(125, 191)
        Me.nbed.Size = New System.Drawing.Size(70, 23)
        Me.nbed.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nbed.Name = "nbed"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 224)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Text = "Plan de precio"
        Me.Label8.Name = "Label8"
        '
        'cmbplan
        '
        Me.cmbplan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbplan.Location = New System.Drawing.Point(125, 221)
        Me.cmbplan.Size = New System.Drawing.Size(200, 23)
        Me.cmbplan.Name = "cmbplan"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 254)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Text = "Estado"
        Me.Label9.Name = "Label9"
        '
        'cmbstatus
        '
        Me.cmbstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstatus.Location = New System.Drawing.Point(125, 251)
        Me.cmbstatus.Size = New System.Drawing.Size(190, 23)
        Me.cmbstatus.Name = "cmbstatus"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 284)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Text = "Limpieza"
        Me.Label10.Name = "Label10"
        '
        'cmbclean
        '
        Me.cmbclean.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbclean.Location = New System.Drawing.Point(125, 281)
        Me.cmbclean.Size = New System.Drawing.Size(190, 23)
        Me.cmbclean.Name = "cmbclean"
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Gainsboro
        Me.pbpicture.Location = New System.Drawing.Point(10, 316)
        Me.pbpicture.Size = New System.Drawing.Size(315, 200)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Name = "pbpicture"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtcode)
        Me.Panel1.Controls.Add(Me.lblencontradas)
        Me.Panel1.Controls.Add(Me.lblllamada)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(900, 36)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Name = "Panel1"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.Text = "Código"
        Me.Label1.Name = "Label1"
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(66, 7)
        Me.txtcode.Size = New System.Drawing.Size(160, 23)
        Me.txtcode.MaxLength = 20
        Me.txtcode.TabIndex = 0
        Me.txtcode.Name = "txtcode"
        '
        'lblencontradas
        '
        Me.lblencontradas.ForeColor = System.Drawing.Color.White
        Me.lblencontradas.Location = New System.Drawing.Point(240, 10)
        Me.lblencontradas.Size = New System.Drawing.Size(200, 20)
        Me.lblencontradas.Text = ""
        Me.lblencontradas.Name = "lblencontradas"
        '
        'lblllamada
        '
        Me.lblllamada.Location = New System.Drawing.Point(460, 10)
        Me.lblllamada.Size = New System.Drawing.Size(80, 20)
        Me.lblllamada.Text = ""
        Me.lblllamada.Visible = False
        Me.lblllamada.Name = "lblllamada"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevo, Me.tleditar, Me.tlguardar, Me.tlcancelar, Me.tleliminar, Me.ToolStripSeparator1, Me.tllote, Me.tlimagen, Me.ToolStripSeparator2, Me.tlseleccionar, Me.tlsalir})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'tlnuevo
        '
        Me.tlnuevo.Text = "Nuevo"
        Me.tlnuevo.Name = "tlnuevo"
        '
        'tleditar
        '
        Me.tleditar.Text = "Editar"
        Me.tleditar.Name = "tleditar"
        '
        'tlguardar
        '
        Me.tlguardar.Text = "Guardar"
        Me.tlguardar.Name = "tlguardar"
        '
        'tlcancelar
        '
        Me.tlcancelar.Text = "Cancelar"
        Me.tlcancelar.Name = "tlcancelar"
        '
        'tleliminar
        '
        Me.tleliminar.Text = "Eliminar"
        Me.tleliminar.Name = "tleliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tllote
        '
        Me.tllote.Text = "Crear lote"
        Me.tllote.Name = "tllote"
        '
        'tlimagen
        '
        Me.tlimagen.Text = "Imagen"
        Me.tlimagen.Name = "tlimagen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'tlseleccionar
        '
        Me.tlseleccionar.Text = "Seleccionar"
        Me.tlseleccionar.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.tlseleccionar.Name = "tlseleccionar"
        '
        'tlsalir
        '
        Me.tlsalir.Text = "Salir"
        Me.tlsalir.Name = "tlsalir"
        '
        'Habitaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 600)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Habitaciones"
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.pnldetalle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Habitaciones"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnldetalle.ResumeLayout(False)
        Me.pnldetalle.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents pnldetalle As System.Windows.Forms.Panel
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents lblreserva As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbnrocamas As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbubica As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtubicainf As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nbed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbplan As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbclean As System.Windows.Forms.ComboBox
    Friend WithEvents pbpicture As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents lblencontradas As System.Windows.Forms.Label
    Friend WithEvents lblllamada As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tleditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlguardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlcancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tleliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tllote As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlimagen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlseleccionar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsalir As System.Windows.Forms.ToolStripButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAreas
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditAreas))
        Me.opl1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnsave = New System.Windows.Forms.ToolStripButton
        Me.btncancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btnkill = New System.Windows.Forms.ToolStripButton
        Me.btnedit = New System.Windows.Forms.ToolStripButton
        Me.btnnew = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.im1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LVw1 = New System.Windows.Forms.ListView
        Me.nbarrahasta = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.nbarradesde = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nhasta = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.ndesde = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Buscar = New System.Windows.Forms.Label
        Me.txdes = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        CType(Me.nbarrahasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nbarradesde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndesde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btnsave
        '
        Me.btnsave.Enabled = False
        Me.btnsave.Image = My.Resources.Resources.disk
        Me.btnsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(85, 36)
        Me.btnsave.Text = "Guardar"
        Me.btnsave.ToolTipText = "Guardar Cambios"
        '
        'btncancel
        '
        Me.btncancel.Enabled = False
        Me.btncancel.Image = My.Resources.Resources.diskcancel
        Me.btncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(87, 36)
        Me.btncancel.Text = "Cancelar"
        Me.btncancel.ToolTipText = "Cancela el proceso"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnkill
        '
        Me.btnkill.Enabled = False
        Me.btnkill.Image = My.Resources.Resources.delete1
        Me.btnkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Size = New System.Drawing.Size(74, 36)
        Me.btnkill.Text = "Borrar"
        Me.btnkill.ToolTipText = "Eliminar"
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(73, 36)
        Me.btnedit.Text = "Editar"
        Me.btnedit.ToolTipText = "Modificar"
        '
        'btnnew
        '
        Me.btnnew.Image = My.Resources.Resources.page_white
        Me.btnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(75, 36)
        Me.btnnew.Text = "Nueva"
        Me.btnnew.ToolTipText = "Nuevo"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnew, Me.btnedit, Me.btnkill, Me.ToolStripSeparator6, Me.btncancel, Me.btnsave, Me.ToolStripSeparator5, Me.ToolStripButton5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(501, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 219
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.door_out
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton5.Text = "Salir"
        Me.ToolStripButton5.ToolTipText = "Cerrar esta Ventana"
        '
        'im1
        '
        Me.im1.ImageStream = CType(resources.GetObject("im1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.im1.TransparentColor = System.Drawing.Color.Transparent
        Me.im1.Images.SetKeyName(0, "categ.ico")
        '
        'LVw1
        '
        Me.LVw1.BackColor = System.Drawing.SystemColors.Window
        Me.LVw1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LVw1.Location = New System.Drawing.Point(4, 157)
        Me.LVw1.Name = "LVw1"
        Me.LVw1.Size = New System.Drawing.Size(493, 188)
        Me.LVw1.SmallImageList = Me.im1
        Me.LVw1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LVw1.TabIndex = 1
        Me.LVw1.UseCompatibleStateImageBehavior = False
        Me.LVw1.View = System.Windows.Forms.View.Details
        '
        'nbarrahasta
        '
        Me.nbarrahasta.Enabled = False
        Me.nbarrahasta.Location = New System.Drawing.Point(431, 131)
        Me.nbarrahasta.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nbarrahasta.Name = "nbarrahasta"
        Me.nbarrahasta.Size = New System.Drawing.Size(51, 20)
        Me.nbarrahasta.TabIndex = 371
        Me.nbarrahasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nbarrahasta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(389, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 20)
        Me.Label9.TabIndex = 370
        Me.Label9.Text = "Hasta"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nbarradesde
        '
        Me.nbarradesde.Enabled = False
        Me.nbarradesde.Location = New System.Drawing.Point(332, 132)
        Me.nbarradesde.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nbarradesde.Name = "nbarradesde"
        Me.nbarradesde.Size = New System.Drawing.Size(51, 20)
        Me.nbarradesde.TabIndex = 369
        Me.nbarradesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nbarradesde.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(278, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 20)
        Me.Label10.TabIndex = 368
        Me.Label10.Text = "Desde"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Maroon
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(436, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 20)
        Me.Label11.TabIndex = 367
        Me.Label11.Text = "0"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label12.Location = New System.Drawing.Point(296, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 20)
        Me.Label12.TabIndex = 366
        Me.Label12.Text = "Maximo Permitido"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(257, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(225, 20)
        Me.Label13.TabIndex = 365
        Me.Label13.Text = "Total de Barras en Area"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DarkGray
        Me.Label14.Location = New System.Drawing.Point(116, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 13)
        Me.Label14.TabIndex = 364
        '
        'nhasta
        '
        Me.nhasta.Enabled = False
        Me.nhasta.Location = New System.Drawing.Point(192, 131)
        Me.nhasta.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nhasta.Name = "nhasta"
        Me.nhasta.Size = New System.Drawing.Size(51, 20)
        Me.nhasta.TabIndex = 362
        Me.nhasta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nhasta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(150, 131)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 20)
        Me.Label7.TabIndex = 361
        Me.Label7.Text = "Hasta"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ndesde
        '
        Me.ndesde.Enabled = False
        Me.ndesde.Location = New System.Drawing.Point(93, 131)
        Me.ndesde.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.ndesde.Name = "ndesde"
        Me.ndesde.Size = New System.Drawing.Size(51, 20)
        Me.ndesde.TabIndex = 360
        Me.ndesde.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ndesde.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(39, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 20)
        Me.Label6.TabIndex = 292
        Me.Label6.Text = "Desde"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Maroon
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(197, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 20)
        Me.Label5.TabIndex = 290
        Me.Label5.Text = "0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(57, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 20)
        Me.Label4.TabIndex = 289
        Me.Label4.Text = "Maximo Permitido"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(18, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(225, 20)
        Me.Label3.TabIndex = 288
        Me.Label3.Text = "Total de Mesas en Area"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Buscar
        '
        Me.Buscar.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buscar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Buscar.Location = New System.Drawing.Point(18, 62)
        Me.Buscar.Name = "Buscar"
        Me.Buscar.Size = New System.Drawing.Size(53, 20)
        Me.Buscar.TabIndex = 26
        Me.Buscar.Text = "Area"
        Me.Buscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txdes
        '
        Me.txdes.Enabled = False
        Me.txdes.Location = New System.Drawing.Point(77, 64)
        Me.txdes.MaxLength = 30
        Me.txdes.Name = "txdes"
        Me.txdes.Size = New System.Drawing.Size(269, 20)
        Me.txdes.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(77, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.SteelBlue
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(0, 39)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(501, 19)
        Me.Label44.TabIndex = 372
        Me.Label44.Text = "Areas definidas del Restaurante"
        '
        'EditAreas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(501, 348)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.nbarrahasta)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.nbarradesde)
        Me.Controls.Add(Me.Buscar)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txdes)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LVw1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nhasta)
        Me.Controls.Add(Me.ndesde)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "EditAreas"
        Me.Text = "Editor de Areas"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.nbarrahasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nbarradesde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndesde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents opl1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents im1 As System.Windows.Forms.ImageList
    Public WithEvents LVw1 As System.Windows.Forms.ListView
    Friend WithEvents Buscar As System.Windows.Forms.Label
    Friend WithEvents txdes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nhasta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ndesde As System.Windows.Forms.NumericUpDown
    Friend WithEvents nbarrahasta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nbarradesde As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuscaFacil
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BuscaFacil))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.Label()
        Me.btnright = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.btnleft = New System.Windows.Forms.Button()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.tbmain = New System.Windows.Forms.TableLayoutPanel()
        Me.TblContornosPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBusqueda = New System.Windows.Forms.Label()
        Me.lblCountIn = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.tbmain.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 103.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblFind, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcant, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnright, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnadd, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnleft, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Pb1, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 485)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 76)
        Me.TableLayoutPanel2.TabIndex = 16
        '
        'lblFind
        '
        Me.lblFind.BackColor = System.Drawing.Color.Maroon
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblFind, 2)
        Me.lblFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFind.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblFind.ForeColor = System.Drawing.Color.White
        Me.lblFind.Location = New System.Drawing.Point(3, 0)
        Me.lblFind.Name = "lblFind"
        Me.TableLayoutPanel2.SetRowSpan(Me.lblFind, 2)
        Me.lblFind.Size = New System.Drawing.Size(433, 58)
        Me.lblFind.TabIndex = 303
        Me.lblFind.Text = "Informe de Errores"
        Me.lblFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtcant
        '
        Me.txtcant.BackColor = System.Drawing.Color.Yellow
        Me.txtcant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcant.Enabled = False
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.ForeColor = System.Drawing.Color.DimGray
        Me.txtcant.Location = New System.Drawing.Point(517, 28)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(97, 30)
        Me.txtcant.TabIndex = 300
        Me.txtcant.Text = "1"
        Me.txtcant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnright
        '
        Me.btnright.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnright.Enabled = False
        Me.btnright.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnright.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnright.Image = CType(resources.GetObject("btnright.Image"), System.Drawing.Image)
        Me.btnright.Location = New System.Drawing.Point(620, 3)
        Me.btnright.Name = "btnright"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnright, 2)
        Me.btnright.Size = New System.Drawing.Size(72, 52)
        Me.btnright.TabIndex = 299
        Me.btnright.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnright.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.DarkGray
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Yellow
        Me.Label29.Location = New System.Drawing.Point(517, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(97, 28)
        Me.Label29.TabIndex = 296
        Me.Label29.Text = "Cantidad"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnadd
        '
        Me.btnadd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnadd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnadd.Enabled = False
        Me.btnadd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnadd.Image = Global.Hotel.My.Resources.Resources.add
        Me.btnadd.Location = New System.Drawing.Point(698, 3)
        Me.btnadd.Name = "btnadd"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnadd, 2)
        Me.btnadd.Size = New System.Drawing.Size(83, 52)
        Me.btnadd.TabIndex = 297
        Me.btnadd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'btnleft
        '
        Me.btnleft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnleft.Enabled = False
        Me.btnleft.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnleft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnleft.Image = CType(resources.GetObject("btnleft.Image"), System.Drawing.Image)
        Me.btnleft.Location = New System.Drawing.Point(442, 3)
        Me.btnleft.Name = "btnleft"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnleft, 2)
        Me.btnleft.Size = New System.Drawing.Size(69, 52)
        Me.btnleft.TabIndex = 298
        Me.btnleft.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnleft.UseVisualStyleBackColor = True
        '
        'Pb1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Pb1, 6)
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pb1.Location = New System.Drawing.Point(3, 61)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(778, 12)
        Me.Pb1.TabIndex = 302
        '
        'btnexit
        '
        Me.btnexit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnexit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnexit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnexit.Image = Global.Hotel.My.Resources.Resources.door_out
        Me.btnexit.Location = New System.Drawing.Point(708, 3)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(67, 53)
        Me.btnexit.TabIndex = 10
        Me.btnexit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'tbmain
        '
        Me.tbmain.ColumnCount = 1
        Me.tbmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbmain.Controls.Add(Me.TblContornosPrincipal, 0, 1)
        Me.tbmain.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.tbmain.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.tbmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbmain.Location = New System.Drawing.Point(0, 0)
        Me.tbmain.Name = "tbmain"
        Me.tbmain.RowCount = 3
        Me.tbmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tbmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.tbmain.Size = New System.Drawing.Size(784, 561)
        Me.tbmain.TabIndex = 15
        '
        'TblContornosPrincipal
        '
        Me.TblContornosPrincipal.AutoScroll = True
        Me.TblContornosPrincipal.ColumnCount = 1
        Me.TblContornosPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblContornosPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblContornosPrincipal.Location = New System.Drawing.Point(3, 68)
        Me.TblContornosPrincipal.Name = "TblContornosPrincipal"
        Me.TblContornosPrincipal.RowCount = 1
        Me.TblContornosPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblContornosPrincipal.Size = New System.Drawing.Size(778, 414)
        Me.TblContornosPrincipal.TabIndex = 23
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 4
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.lblBusqueda, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblCountIn, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblCustomer, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.btnexit, 3, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(778, 59)
        Me.TableLayoutPanel16.TabIndex = 22
        '
        'lblBusqueda
        '
        Me.lblBusqueda.BackColor = System.Drawing.Color.DimGray
        Me.lblBusqueda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBusqueda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBusqueda.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblBusqueda.ForeColor = System.Drawing.Color.White
        Me.lblBusqueda.Location = New System.Drawing.Point(473, 0)
        Me.lblBusqueda.Name = "lblBusqueda"
        Me.lblBusqueda.Size = New System.Drawing.Size(229, 59)
        Me.lblBusqueda.TabIndex = 107
        Me.lblBusqueda.Text = "Sub Departamentos"
        Me.lblBusqueda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCountIn
        '
        Me.lblCountIn.BackColor = System.Drawing.Color.DimGray
        Me.lblCountIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCountIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCountIn.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblCountIn.ForeColor = System.Drawing.Color.White
        Me.lblCountIn.Location = New System.Drawing.Point(238, 0)
        Me.lblCountIn.Name = "lblCountIn"
        Me.lblCountIn.Size = New System.Drawing.Size(229, 59)
        Me.lblCountIn.TabIndex = 106
        Me.lblCountIn.Text = "Departamentos"
        Me.lblCountIn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustomer
        '
        Me.lblCustomer.BackColor = System.Drawing.Color.DimGray
        Me.lblCustomer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCustomer.Font = New System.Drawing.Font("Segoe UI", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblCustomer.ForeColor = System.Drawing.Color.White
        Me.lblCustomer.Location = New System.Drawing.Point(3, 0)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(229, 59)
        Me.lblCustomer.TabIndex = 105
        Me.lblCustomer.Text = "Tipo de Platos"
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BuscaFacil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.tbmain)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "BuscaFacil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Busqueda Fácil"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.tbmain.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tbmain As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnright As Button
    Friend WithEvents btnleft As Button
    Friend WithEvents btnadd As Button
    Friend WithEvents Label29 As Label
    Friend WithEvents btnexit As Button
    Friend WithEvents txtcant As Label
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents lblBusqueda As Label
    Friend WithEvents lblCountIn As Label
    Friend WithEvents lblCustomer As Label
    Friend WithEvents TblContornosPrincipal As TableLayoutPanel
    Friend WithEvents Pb1 As ProgressBar
    Friend WithEvents lblFind As Label
End Class

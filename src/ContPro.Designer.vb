<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContPro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pbc1 = New System.Windows.Forms.PictureBox()
        Me.lbldescribe1 = New System.Windows.Forms.Label()
        Me.lbldepart1 = New System.Windows.Forms.Label()
        Me.lblcod1 = New System.Windows.Forms.Label()
        Me.lbldescribe2 = New System.Windows.Forms.Label()
        Me.lbldepart2 = New System.Windows.Forms.Label()
        Me.lblcod2 = New System.Windows.Forms.Label()
        Me.pbc2 = New System.Windows.Forms.PictureBox()
        Me.lbldescribe3 = New System.Windows.Forms.Label()
        Me.lbldepart3 = New System.Windows.Forms.Label()
        Me.lblcod3 = New System.Windows.Forms.Label()
        Me.pbc3 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gCont3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gCont2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gCont1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbc3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gCont3.SuspendLayout()
        Me.gCont2.SuspendLayout()
        Me.gCont1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnexit
        '
        Me.btnexit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnexit.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.btnexit.Image = My.Resources.Resources.door_out
        Me.btnexit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexit.Location = New System.Drawing.Point(0, 415)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(521, 54)
        Me.btnexit.TabIndex = 298
        Me.btnexit.Tag = "0"
        Me.btnexit.Text = "Salir"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.SteelBlue
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(521, 28)
        Me.Label33.TabIndex = 296
        Me.Label33.Tag = "0"
        Me.Label33.Text = "Contornos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbc1
        '
        Me.pbc1.BackColor = System.Drawing.Color.Transparent
        Me.pbc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbc1.Location = New System.Drawing.Point(3, 3)
        Me.pbc1.Name = "pbc1"
        Me.gCont1.SetRowSpan(Me.pbc1, 3)
        Me.pbc1.Size = New System.Drawing.Size(138, 117)
        Me.pbc1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc1.TabIndex = 304
        Me.pbc1.TabStop = False
        '
        'lbldescribe1
        '
        Me.lbldescribe1.AutoSize = True
        Me.lbldescribe1.BackColor = System.Drawing.Color.Transparent
        Me.gCont1.SetColumnSpan(Me.lbldescribe1, 2)
        Me.lbldescribe1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldescribe1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescribe1.Location = New System.Drawing.Point(147, 41)
        Me.lbldescribe1.Name = "lbldescribe1"
        Me.lbldescribe1.Size = New System.Drawing.Size(365, 41)
        Me.lbldescribe1.TabIndex = 305
        Me.lbldescribe1.Text = "Ubicación"
        Me.lbldescribe1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldepart1
        '
        Me.lbldepart1.AutoSize = True
        Me.lbldepart1.BackColor = System.Drawing.Color.Transparent
        Me.gCont1.SetColumnSpan(Me.lbldepart1, 2)
        Me.lbldepart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldepart1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepart1.ForeColor = System.Drawing.Color.Gray
        Me.lbldepart1.Location = New System.Drawing.Point(147, 82)
        Me.lbldepart1.Name = "lbldepart1"
        Me.lbldepart1.Size = New System.Drawing.Size(365, 41)
        Me.lbldepart1.TabIndex = 308
        Me.lbldepart1.Text = "Denominación"
        Me.lbldepart1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcod1
        '
        Me.lblcod1.AutoSize = True
        Me.lblcod1.BackColor = System.Drawing.Color.Transparent
        Me.lblcod1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcod1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblcod1.ForeColor = System.Drawing.Color.Gray
        Me.lblcod1.Location = New System.Drawing.Point(347, 0)
        Me.lblcod1.Name = "lblcod1"
        Me.lblcod1.Size = New System.Drawing.Size(165, 41)
        Me.lblcod1.TabIndex = 306
        Me.lblcod1.Text = "Codigo"
        Me.lblcod1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldescribe2
        '
        Me.lbldescribe2.AutoSize = True
        Me.lbldescribe2.BackColor = System.Drawing.Color.Transparent
        Me.gCont2.SetColumnSpan(Me.lbldescribe2, 2)
        Me.lbldescribe2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldescribe2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescribe2.Location = New System.Drawing.Point(147, 41)
        Me.lbldescribe2.Name = "lbldescribe2"
        Me.lbldescribe2.Size = New System.Drawing.Size(365, 41)
        Me.lbldescribe2.TabIndex = 310
        Me.lbldescribe2.Text = "Ubicación"
        Me.lbldescribe2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldepart2
        '
        Me.lbldepart2.AutoSize = True
        Me.lbldepart2.BackColor = System.Drawing.Color.Transparent
        Me.gCont2.SetColumnSpan(Me.lbldepart2, 2)
        Me.lbldepart2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldepart2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepart2.ForeColor = System.Drawing.Color.Gray
        Me.lbldepart2.Location = New System.Drawing.Point(147, 82)
        Me.lbldepart2.Name = "lbldepart2"
        Me.lbldepart2.Size = New System.Drawing.Size(365, 41)
        Me.lbldepart2.TabIndex = 312
        Me.lbldepart2.Text = "Denominación"
        Me.lbldepart2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcod2
        '
        Me.lblcod2.AutoSize = True
        Me.lblcod2.BackColor = System.Drawing.Color.Transparent
        Me.lblcod2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcod2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblcod2.ForeColor = System.Drawing.Color.Gray
        Me.lblcod2.Location = New System.Drawing.Point(347, 0)
        Me.lblcod2.Name = "lblcod2"
        Me.lblcod2.Size = New System.Drawing.Size(165, 41)
        Me.lblcod2.TabIndex = 311
        Me.lblcod2.Text = "Codigo"
        Me.lblcod2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbc2
        '
        Me.pbc2.BackColor = System.Drawing.Color.Transparent
        Me.pbc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbc2.Location = New System.Drawing.Point(3, 3)
        Me.pbc2.Name = "pbc2"
        Me.gCont2.SetRowSpan(Me.pbc2, 3)
        Me.pbc2.Size = New System.Drawing.Size(138, 117)
        Me.pbc2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc2.TabIndex = 304
        Me.pbc2.TabStop = False
        '
        'lbldescribe3
        '
        Me.lbldescribe3.AutoSize = True
        Me.lbldescribe3.BackColor = System.Drawing.Color.Transparent
        Me.gCont3.SetColumnSpan(Me.lbldescribe3, 2)
        Me.lbldescribe3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldescribe3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescribe3.Location = New System.Drawing.Point(145, 41)
        Me.lbldescribe3.Name = "lbldescribe3"
        Me.lbldescribe3.Size = New System.Drawing.Size(367, 41)
        Me.lbldescribe3.TabIndex = 310
        Me.lbldescribe3.Text = "Ubicación"
        Me.lbldescribe3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldepart3
        '
        Me.lbldepart3.AutoSize = True
        Me.lbldepart3.BackColor = System.Drawing.Color.Transparent
        Me.gCont3.SetColumnSpan(Me.lbldepart3, 2)
        Me.lbldepart3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldepart3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepart3.ForeColor = System.Drawing.Color.Gray
        Me.lbldepart3.Location = New System.Drawing.Point(145, 82)
        Me.lbldepart3.Name = "lbldepart3"
        Me.lbldepart3.Size = New System.Drawing.Size(367, 41)
        Me.lbldepart3.TabIndex = 312
        Me.lbldepart3.Text = "Denominación"
        Me.lbldepart3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcod3
        '
        Me.lblcod3.AutoSize = True
        Me.lblcod3.BackColor = System.Drawing.Color.Transparent
        Me.lblcod3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcod3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblcod3.ForeColor = System.Drawing.Color.Gray
        Me.lblcod3.Location = New System.Drawing.Point(347, 0)
        Me.lblcod3.Name = "lblcod3"
        Me.lblcod3.Size = New System.Drawing.Size(165, 41)
        Me.lblcod3.TabIndex = 311
        Me.lblcod3.Text = "Codigo"
        Me.lblcod3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbc3
        '
        Me.pbc3.BackColor = System.Drawing.Color.Transparent
        Me.pbc3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbc3.Location = New System.Drawing.Point(3, 3)
        Me.pbc3.Name = "pbc3"
        Me.gCont3.SetRowSpan(Me.pbc3, 3)
        Me.pbc3.Size = New System.Drawing.Size(136, 117)
        Me.pbc3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbc3.TabIndex = 304
        Me.pbc3.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gCont3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gCont2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gCont1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(521, 387)
        Me.TableLayoutPanel1.TabIndex = 315
        '
        'gCont3
        '
        Me.gCont3.ColumnCount = 3
        Me.gCont3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.gCont3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.gCont3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.gCont3.Controls.Add(Me.Label3, 1, 0)
        Me.gCont3.Controls.Add(Me.lbldepart3, 1, 2)
        Me.gCont3.Controls.Add(Me.lbldescribe3, 1, 1)
        Me.gCont3.Controls.Add(Me.pbc3, 0, 0)
        Me.gCont3.Controls.Add(Me.lblcod3, 2, 0)
        Me.gCont3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gCont3.Location = New System.Drawing.Point(3, 261)
        Me.gCont3.Name = "gCont3"
        Me.gCont3.RowCount = 3
        Me.gCont3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont3.Size = New System.Drawing.Size(515, 123)
        Me.gCont3.TabIndex = 318
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(145, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(196, 41)
        Me.Label3.TabIndex = 313
        Me.Label3.Text = "Contorno 3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gCont2
        '
        Me.gCont2.ColumnCount = 3
        Me.gCont2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        Me.gCont2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.gCont2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.gCont2.Controls.Add(Me.Label2, 1, 0)
        Me.gCont2.Controls.Add(Me.lbldepart2, 1, 2)
        Me.gCont2.Controls.Add(Me.lbldescribe2, 1, 1)
        Me.gCont2.Controls.Add(Me.pbc2, 0, 0)
        Me.gCont2.Controls.Add(Me.lblcod2, 2, 0)
        Me.gCont2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gCont2.Location = New System.Drawing.Point(3, 132)
        Me.gCont2.Name = "gCont2"
        Me.gCont2.RowCount = 3
        Me.gCont2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont2.Size = New System.Drawing.Size(515, 123)
        Me.gCont2.TabIndex = 317
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(147, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(194, 41)
        Me.Label2.TabIndex = 313
        Me.Label2.Text = "Contorno 2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gCont1
        '
        Me.gCont1.ColumnCount = 3
        Me.gCont1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
        Me.gCont1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.gCont1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.gCont1.Controls.Add(Me.Label1, 1, 0)
        Me.gCont1.Controls.Add(Me.lbldepart1, 1, 2)
        Me.gCont1.Controls.Add(Me.lbldescribe1, 1, 1)
        Me.gCont1.Controls.Add(Me.pbc1, 0, 0)
        Me.gCont1.Controls.Add(Me.lblcod1, 2, 0)
        Me.gCont1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gCont1.Location = New System.Drawing.Point(3, 3)
        Me.gCont1.Name = "gCont1"
        Me.gCont1.RowCount = 3
        Me.gCont1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.gCont1.Size = New System.Drawing.Size(515, 123)
        Me.gCont1.TabIndex = 316
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(147, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 41)
        Me.Label1.TabIndex = 309
        Me.Label1.Text = "Contorno 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.btnexit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "ContPro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contornos en Producto"
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbc3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gCont3.ResumeLayout(False)
        Me.gCont3.PerformLayout()
        Me.gCont2.ResumeLayout(False)
        Me.gCont2.PerformLayout()
        Me.gCont1.ResumeLayout(False)
        Me.gCont1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents pbc1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbldescribe1 As System.Windows.Forms.Label
    Friend WithEvents lbldepart1 As System.Windows.Forms.Label
    Friend WithEvents lblcod1 As System.Windows.Forms.Label
    Friend WithEvents pbc2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbc3 As System.Windows.Forms.PictureBox
    Friend WithEvents lbldescribe2 As System.Windows.Forms.Label
    Friend WithEvents lbldepart2 As System.Windows.Forms.Label
    Friend WithEvents lblcod2 As System.Windows.Forms.Label
    Friend WithEvents lbldescribe3 As System.Windows.Forms.Label
    Friend WithEvents lbldepart3 As System.Windows.Forms.Label
    Friend WithEvents lblcod3 As System.Windows.Forms.Label
    Friend WithEvents gCont1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gCont2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gCont3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Publicidad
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
        Me.components = New System.ComponentModel.Container()
        Me.tl2 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlcuenta = New System.Windows.Forms.Panel()
        Me.DbCuenta = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlanuncio = New System.Windows.Forms.Panel()
        Me.pbpublicidad = New System.Windows.Forms.PictureBox()
        Me.lblanuncio = New System.Windows.Forms.Label()
        Me.LblDesign = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tl2.SuspendLayout()
        Me.pnlcuenta.SuspendLayout()
        CType(Me.DbCuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlanuncio.SuspendLayout()
        CType(Me.pbpublicidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tl2
        '
        Me.tl2.Controls.Add(Me.pnlcuenta, 0, 0)
        Me.tl2.Controls.Add(Me.pnlanuncio, 1, 0)
        Me.tl2.ColumnCount = 2
        Me.tl2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0!))
        Me.tl2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl2.RowCount = 1
        Me.tl2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tl2.Name = "tl2"
        '
        'pnlcuenta
        '
        Me.pnlcuenta.Controls.Add(Me.DbCuenta)
        Me.pnlcuenta.Controls.Add(Me.Label7)
        Me.pnlcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlcuenta.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlcuenta.Name = "pnlcuenta"
        '
        'DbCuenta
        '
        Me.DbCuenta.AllowUserToAddRows = False
        Me.DbCuenta.AllowUserToDeleteRows = False
        Me.DbCuenta.ReadOnly = True
        Me.DbCuenta.BackgroundColor = System.Drawing.Color.White
        Me.DbCuenta.RowHeadersVisible = False
        Me.DbCuenta.ColumnHeadersVisible = True
        Me.DbCuenta.Font = New System.Drawing.Font("Segoe UI", 14!)
        Me.DbCuenta.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DbCuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbCuenta.Name = "DbCuenta"
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 16!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Size = New System.Drawing.Size(400, 40)
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Text = ""
        Me.Label7.Name = "Label7"
        '
        'pnlanuncio
        '
        Me.pnlanuncio.Controls.Add(Me.pbpublicidad)
        Me.pnlanuncio.Controls.Add(Me.lblanuncio)
        Me.pnlanuncio.BackColor = System.Drawing.Color.Black
        Me.pnlanuncio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlanuncio.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlanuncio.Name = "pnlanuncio"
        '
        'pbpublicidad
        '
        Me.pbpublicidad.BackColor = System.Drawing.Color.Black
        Me.pbpublicidad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbpublicidad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbpublicidad.Name = "pbpublicidad"
        '
        'lblanuncio
        '
        Me.lblanuncio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblanuncio.Font = New System.Drawing.Font("Segoe UI", 24!, System.Drawing.FontStyle.Bold)
        Me.lblanuncio.ForeColor = System.Drawing.Color.White
        Me.lblanuncio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblanuncio.Text = ""
        Me.lblanuncio.Name = "lblanuncio"
        '
        'LblDesign
        '
        Me.LblDesign.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblDesign.Font = New System.Drawing.Font("Segoe UI", 20!, System.Drawing.FontStyle.Bold)
        Me.LblDesign.ForeColor = System.Drawing.Color.White
        Me.LblDesign.Size = New System.Drawing.Size(800, 90)
        Me.LblDesign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblDesign.Text = ""
        Me.LblDesign.Name = "LblDesign"
        '
        'Timer1
        '
        Me.Timer1.Interval = 8000
        '
        'Publicidad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publicidad"
        Me.Controls.Add(Me.tl2)
        Me.Controls.Add(Me.LblDesign)
        Me.Name = "Publicidad"
        CType(Me.pbpublicidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlanuncio.ResumeLayout(False)
        Me.pnlanuncio.PerformLayout()
        CType(Me.DbCuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlcuenta.ResumeLayout(False)
        Me.pnlcuenta.PerformLayout()
        Me.tl2.ResumeLayout(False)
        Me.tl2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tl2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlcuenta As System.Windows.Forms.Panel
    Friend WithEvents DbCuenta As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlanuncio As System.Windows.Forms.Panel
    Friend WithEvents pbpublicidad As System.Windows.Forms.PictureBox
    Friend WithEvents lblanuncio As System.Windows.Forms.Label
    Friend WithEvents LblDesign As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrabajaSucursal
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblparametros = New System.Windows.Forms.Label()
        Me.lblaqui = New System.Windows.Forms.Label()
        Me.lblall = New System.Windows.Forms.Label()
        Me.lblsentencias = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.BtnSalir = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblparametros
        '
        Me.lblparametros.Name = "lblparametros"
        Me.lblparametros.Location = New System.Drawing.Point(12, 9)
        Me.lblparametros.Size = New System.Drawing.Size(536, 22)
        Me.lblparametros.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblparametros.ForeColor = System.Drawing.Color.Navy
        '
        'lblaqui
        '
        Me.lblaqui.Name = "lblaqui"
        Me.lblaqui.Text = "0"
        Me.lblaqui.Visible = False
        '
        'lblall
        '
        Me.lblall.Name = "lblall"
        Me.lblall.Text = "0"
        Me.lblall.Visible = False
        '
        'lblsentencias
        '
        Me.lblsentencias.Name = "lblsentencias"
        Me.lblsentencias.Location = New System.Drawing.Point(12, 34)
        Me.lblsentencias.Size = New System.Drawing.Size(536, 40)
        Me.lblsentencias.ForeColor = System.Drawing.Color.Gray
        '
        'db1
        '
        Me.db1.Name = "db1"
        Me.db1.Location = New System.Drawing.Point(12, 78)
        Me.db1.Size = New System.Drawing.Size(536, 200)
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.Columns.Add("db10", "Sucursal")
        Me.db1.Columns.Add("db11", "Servidor")
        Me.db1.Columns.Add("db12", "Resultado")
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Location = New System.Drawing.Point(446, 288)
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Cerrar"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'TrabajaSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 330)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lblsentencias)
        Me.Controls.Add(Me.lblall)
        Me.Controls.Add(Me.lblaqui)
        Me.Controls.Add(Me.lblparametros)
        Me.CancelButton = Me.BtnSalir
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "TrabajaSucursal"
        Me.Text = "Replicar en Sucursales"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblparametros As System.Windows.Forms.Label
    Friend WithEvents lblaqui As System.Windows.Forms.Label
    Friend WithEvents lblall As System.Windows.Forms.Label
    Friend WithEvents lblsentencias As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class

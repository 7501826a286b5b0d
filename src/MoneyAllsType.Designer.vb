<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MoneyAllsType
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
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.dbmonedas = New System.Windows.Forms.DataGridView()
        Me.chkproductos = New System.Windows.Forms.CheckBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        CType(Me.dbmonedas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbltitulo
        '
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Location = New System.Drawing.Point(12, 9)
        Me.lbltitulo.Size = New System.Drawing.Size(536, 22)
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitulo.ForeColor = System.Drawing.Color.Navy
        '
        'dbmonedas
        '
        Me.dbmonedas.Name = "dbmonedas"
        Me.dbmonedas.Location = New System.Drawing.Point(12, 36)
        Me.dbmonedas.Size = New System.Drawing.Size(536, 180)
        Me.dbmonedas.AllowUserToAddRows = False
        Me.dbmonedas.AllowUserToDeleteRows = False
        Me.dbmonedas.RowHeadersVisible = False
        Me.dbmonedas.Columns.Add("dbmonedas0", "N°")
        Me.dbmonedas.Columns.Add("dbmonedas1", "Moneda")
        Me.dbmonedas.Columns.Add("dbmonedas2", "Tipo")
        Me.dbmonedas.Columns.Add("dbmonedas3", "Tasa Interna")
        Me.dbmonedas.Columns.Add("dbmonedas4", "Tasa de Cobro")
        Me.dbmonedas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'chkproductos
        '
        Me.chkproductos.Name = "chkproductos"
        Me.chkproductos.Location = New System.Drawing.Point(12, 224)
        Me.chkproductos.Size = New System.Drawing.Size(536, 20)
        Me.chkproductos.Text = "Aplicar la tasa de cobro de las monedas 1 y 2 a productos y servicios"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Location = New System.Drawing.Point(340, 256)
        Me.BtnGuardar.Size = New System.Drawing.Size(102, 30)
        Me.BtnGuardar.Text = "Guardar"
        Me.BtnGuardar.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Location = New System.Drawing.Point(446, 256)
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'MoneyAllsType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 300)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.chkproductos)
        Me.Controls.Add(Me.dbmonedas)
        Me.Controls.Add(Me.lbltitulo)
        Me.CancelButton = Me.BtnSalir
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "MoneyAllsType"
        Me.Text = "Monedas y Tasas de Cambio"
        CType(Me.dbmonedas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents dbmonedas As System.Windows.Forms.DataGridView
    Friend WithEvents chkproductos As System.Windows.Forms.CheckBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class

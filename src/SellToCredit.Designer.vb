<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SellToCredit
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.LblVence = New System.Windows.Forms.Label()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Text = "Días de crédito"
        '
        'Nu1
        '
        Me.Nu1.Location = New System.Drawing.Point(140, 12)
        Me.Nu1.Name = "Nu1"
        Me.Nu1.Size = New System.Drawing.Size(80, 20)
        Me.Nu1.TabIndex = 1
        Me.Nu1.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        '
        'LblVence
        '
        Me.LblVence.Location = New System.Drawing.Point(12, 44)
        Me.LblVence.Name = "LblVence"
        Me.LblVence.Size = New System.Drawing.Size(270, 20)
        Me.LblVence.Text = ""
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(100, 84)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAceptar.Text = "&Aceptar"
        Me.BtnAceptar.TabIndex = 3
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(193, 84)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancelar.Text = "&Cancelar"
        Me.BtnCancelar.TabIndex = 4
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'SellToCredit
        '
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 130)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Nu1)
        Me.Controls.Add(Me.LblVence)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SellToCredit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta a Crédito"
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Nu1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblVence As System.Windows.Forms.Label
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

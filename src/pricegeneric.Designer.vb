<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pricegeneric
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
        Me.TxtDescribe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPrecio = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "Descripción"
        Me.Label1.Name = "Label1"
        '
        'TxtDescribe
        '
        Me.TxtDescribe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDescribe.Location = New System.Drawing.Point(115, 12)
        Me.TxtDescribe.Size = New System.Drawing.Size(300, 23)
        Me.TxtDescribe.MaxLength = 60
        Me.TxtDescribe.TabIndex = 1
        Me.TxtDescribe.Name = "TxtDescribe"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Precio"
        Me.Label2.Name = "Label2"
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold)
        Me.TxtPrecio.Location = New System.Drawing.Point(115, 42)
        Me.TxtPrecio.Size = New System.Drawing.Size(150, 29)
        Me.TxtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrecio.TabIndex = 0
        Me.TxtPrecio.Name = "TxtPrecio"
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(225, 84)
        Me.btnaceptar.Size = New System.Drawing.Size(90, 29)
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.TabIndex = 2
        Me.btnaceptar.Name = "btnaceptar"
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(325, 84)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.TabIndex = 3
        Me.btncancelar.Name = "btncancelar"
        '
        'pricegeneric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(430, 126)
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Producto genérico"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDescribe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPrecio)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.btncancelar)
        Me.Name = "pricegeneric"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

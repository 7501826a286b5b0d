<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServicioCtrls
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
        Me.TxtCant = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPrecio = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "Cantidad"
        Me.Label1.Name = "Label1"
        '
        'TxtCant
        '
        Me.TxtCant.Location = New System.Drawing.Point(115, 12)
        Me.TxtCant.Size = New System.Drawing.Size(90, 23)
        Me.TxtCant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtCant.TabIndex = 0
        Me.TxtCant.Name = "TxtCant"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Descripción"
        Me.Label2.Name = "Label2"
        '
        'Txtdescribe
        '
        Me.Txtdescribe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txtdescribe.Location = New System.Drawing.Point(115, 42)
        Me.Txtdescribe.Size = New System.Drawing.Size(300, 23)
        Me.Txtdescribe.MaxLength = 60
        Me.Txtdescribe.TabIndex = 1
        Me.Txtdescribe.Name = "Txtdescribe"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Precio"
        Me.Label3.Name = "Label3"
        '
        'TxtPrecio
        '
        Me.TxtPrecio.Location = New System.Drawing.Point(115, 72)
        Me.TxtPrecio.Size = New System.Drawing.Size(120, 23)
        Me.TxtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtPrecio.TabIndex = 2
        Me.TxtPrecio.Name = "TxtPrecio"
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(225, 110)
        Me.btnaceptar.Size = New System.Drawing.Size(90, 29)
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.TabIndex = 3
        Me.btnaceptar.Name = "btnaceptar"
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(325, 110)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.TabIndex = 4
        Me.btncancelar.Name = "btncancelar"
        '
        'ServicioCtrls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(430, 152)
        Me.AcceptButton = Me.btnaceptar
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Producto de Servicio"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCant)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txtdescribe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtPrecio)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.btncancelar)
        Me.Name = "ServicioCtrls"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

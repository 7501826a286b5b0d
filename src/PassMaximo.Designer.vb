<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PassMaximo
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
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(320, 20)
        Me.Label1.Text = "Clave o tarjeta del Mesonero"
        Me.Label1.Name = "Label1"
        '
        'txtclave
        '
        Me.txtclave.Font = New System.Drawing.Font("Segoe UI", 14!, System.Drawing.FontStyle.Bold)
        Me.txtclave.Location = New System.Drawing.Point(12, 40)
        Me.txtclave.Size = New System.Drawing.Size(320, 32)
        Me.txtclave.UseSystemPasswordChar = True
        Me.txtclave.TabIndex = 0
        Me.txtclave.Name = "txtclave"
        '
        'btnaceptar
        '
        Me.btnaceptar.Location = New System.Drawing.Point(142, 84)
        Me.btnaceptar.Size = New System.Drawing.Size(90, 29)
        Me.btnaceptar.Text = "&Aceptar"
        Me.btnaceptar.TabIndex = 1
        Me.btnaceptar.Name = "btnaceptar"
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(242, 84)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.TabIndex = 2
        Me.btncancelar.Name = "btncancelar"
        '
        'PassMaximo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(346, 126)
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Identificación del Mesonero"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.btncancelar)
        Me.Name = "PassMaximo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

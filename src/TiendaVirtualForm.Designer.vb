<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TiendaVirtualForm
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
        Me.TxtUrl = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtClave = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.LstBitacora = New System.Windows.Forms.ListBox()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.Text = "URL de la tienda"
        '
        'TxtUrl
        '
        Me.TxtUrl.Location = New System.Drawing.Point(136, 12)
        Me.TxtUrl.Name = "TxtUrl"
        Me.TxtUrl.Size = New System.Drawing.Size(330, 20)
        Me.TxtUrl.Text = ""
        Me.TxtUrl.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Clave de acceso"
        '
        'TxtClave
        '
        Me.TxtClave.Location = New System.Drawing.Point(136, 38)
        Me.TxtClave.Name = "TxtClave"
        Me.TxtClave.Size = New System.Drawing.Size(200, 20)
        Me.TxtClave.Text = ""
        Me.TxtClave.TabIndex = 3
        Me.TxtClave.UseSystemPasswordChar = True
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(376, 36)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(90, 25)
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.TabIndex = 4
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Location = New System.Drawing.Point(12, 72)
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Size = New System.Drawing.Size(150, 28)
        Me.BtnEnviar.Text = "Enviar &productos"
        Me.BtnEnviar.TabIndex = 5
        '
        'LstBitacora
        '
        Me.LstBitacora.Location = New System.Drawing.Point(12, 108)
        Me.LstBitacora.Name = "LstBitacora"
        Me.LstBitacora.Size = New System.Drawing.Size(454, 150)
        Me.LstBitacora.Text = ""
        Me.LstBitacora.TabIndex = 6
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(376, 264)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.TabIndex = 7
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'TiendaVirtualForm
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtUrl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtClave)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.LstBitacora)
        Me.Controls.Add(Me.BtnCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TiendaVirtualForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tienda Virtual"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtClave As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents LstBitacora As System.Windows.Forms.ListBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MerchantOtp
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
        Me.TxtMerchant = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtUsuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSucursal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCaja = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtTelefono = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBancos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUrl = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbFuncion = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtValor = New System.Windows.Forms.TextBox()
        Me.BtnEjecutar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.Text = "Merchant ID;Terminal"
        '
        'TxtMerchant
        '
        Me.TxtMerchant.Location = New System.Drawing.Point(170, 12)
        Me.TxtMerchant.Name = "TxtMerchant"
        Me.TxtMerchant.Size = New System.Drawing.Size(270, 20)
        Me.TxtMerchant.Text = ""
        Me.TxtMerchant.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 18)
        Me.Label2.Text = "Usuario;Clave"
        '
        'TxtUsuario
        '
        Me.TxtUsuario.Location = New System.Drawing.Point(170, 38)
        Me.TxtUsuario.Name = "TxtUsuario"
        Me.TxtUsuario.Size = New System.Drawing.Size(270, 20)
        Me.TxtUsuario.Text = ""
        Me.TxtUsuario.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 18)
        Me.Label3.Text = "Sucursal"
        '
        'TxtSucursal
        '
        Me.TxtSucursal.Location = New System.Drawing.Point(170, 64)
        Me.TxtSucursal.Name = "TxtSucursal"
        Me.TxtSucursal.Size = New System.Drawing.Size(270, 20)
        Me.TxtSucursal.Text = ""
        Me.TxtSucursal.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 18)
        Me.Label4.Text = "Caja"
        '
        'TxtCaja
        '
        Me.TxtCaja.Location = New System.Drawing.Point(170, 90)
        Me.TxtCaja.Name = "TxtCaja"
        Me.TxtCaja.Size = New System.Drawing.Size(270, 20)
        Me.TxtCaja.Text = ""
        Me.TxtCaja.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 18)
        Me.Label5.Text = "Teléfono vinculado"
        '
        'TxtTelefono
        '
        Me.TxtTelefono.Location = New System.Drawing.Point(170, 116)
        Me.TxtTelefono.Name = "TxtTelefono"
        Me.TxtTelefono.Size = New System.Drawing.Size(270, 20)
        Me.TxtTelefono.Text = ""
        Me.TxtTelefono.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 18)
        Me.Label6.Text = "Bancos que reciben"
        '
        'TxtBancos
        '
        Me.TxtBancos.Location = New System.Drawing.Point(170, 142)
        Me.TxtBancos.Name = "TxtBancos"
        Me.TxtBancos.Size = New System.Drawing.Size(270, 20)
        Me.TxtBancos.Text = ""
        Me.TxtBancos.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 18)
        Me.Label7.Text = "URL del servicio"
        '
        'TxtUrl
        '
        Me.TxtUrl.Location = New System.Drawing.Point(170, 168)
        Me.TxtUrl.Name = "TxtUrl"
        Me.TxtUrl.Size = New System.Drawing.Size(270, 20)
        Me.TxtUrl.Text = ""
        Me.TxtUrl.TabIndex = 13
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(350, 194)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(90, 26)
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 236)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 18)
        Me.Label8.Text = "Función"
        '
        'CmbFuncion
        '
        Me.CmbFuncion.Location = New System.Drawing.Point(76, 234)
        Me.CmbFuncion.Name = "CmbFuncion"
        Me.CmbFuncion.Size = New System.Drawing.Size(250, 21)
        Me.CmbFuncion.Text = ""
        Me.CmbFuncion.TabIndex = 16
        Me.CmbFuncion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 264)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 18)
        Me.Label9.Text = "Monto / Nro."
        '
        'TxtValor
        '
        Me.TxtValor.Location = New System.Drawing.Point(96, 262)
        Me.TxtValor.Name = "TxtValor"
        Me.TxtValor.Size = New System.Drawing.Size(110, 20)
        Me.TxtValor.Text = ""
        Me.TxtValor.TabIndex = 18
        '
        'BtnEjecutar
        '
        Me.BtnEjecutar.Location = New System.Drawing.Point(334, 232)
        Me.BtnEjecutar.Name = "BtnEjecutar"
        Me.BtnEjecutar.Size = New System.Drawing.Size(106, 26)
        Me.BtnEjecutar.Text = "&Ejecutar"
        Me.BtnEjecutar.TabIndex = 19
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(350, 290)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.TabIndex = 20
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'MerchantOtp
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtMerchant)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtUsuario)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSucursal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCaja)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtTelefono)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBancos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtUrl)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbFuncion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtValor)
        Me.Controls.Add(Me.BtnEjecutar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MerchantOtp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración y funciones Merchant"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMerchant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCaja As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtBancos As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUrl As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbFuncion As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtValor As System.Windows.Forms.TextBox
    Friend WithEvents BtnEjecutar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

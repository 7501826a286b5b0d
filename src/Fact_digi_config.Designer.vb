<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fact_digi_config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblProveedor = New System.Windows.Forms.Label()
        Me.Lbldet1 = New System.Windows.Forms.Label()
        Me.TxtDet1 = New System.Windows.Forms.TextBox()
        Me.Lbldet2 = New System.Windows.Forms.Label()
        Me.TxtDet2 = New System.Windows.Forms.TextBox()
        Me.Lbldet3 = New System.Windows.Forms.Label()
        Me.TxtDet3 = New System.Windows.Forms.TextBox()
        Me.Lbldet3Ext = New System.Windows.Forms.Label()
        Me.TxtDet3Ext = New System.Windows.Forms.TextBox()
        Me.Lbldet4Ext = New System.Windows.Forms.Label()
        Me.TxtDet4Ext = New System.Windows.Forms.TextBox()
        Me.Lbldet4 = New System.Windows.Forms.Label()
        Me.CmbM1 = New System.Windows.Forms.ComboBox()
        Me.Lbldet5 = New System.Windows.Forms.Label()
        Me.CmbM2 = New System.Windows.Forms.ComboBox()
        Me.Lbldet6 = New System.Windows.Forms.Label()
        Me.CmbM3 = New System.Windows.Forms.ComboBox()
        Me.Lbldet7 = New System.Windows.Forms.Label()
        Me.CmbM4 = New System.Windows.Forms.ComboBox()
        Me.GrpNumeracion = New System.Windows.Forms.GroupBox()
        Me.LblCampo7 = New System.Windows.Forms.Label()
        Me.TxtCampo7 = New System.Windows.Forms.TextBox()
        Me.LblCampo8 = New System.Windows.Forms.Label()
        Me.TxtCampo8 = New System.Windows.Forms.TextBox()
        Me.LblCampo9 = New System.Windows.Forms.Label()
        Me.TxtCampo9 = New System.Windows.Forms.TextBox()
        Me.LblCampo10 = New System.Windows.Forms.Label()
        Me.TxtCampo10 = New System.Windows.Forms.TextBox()
        Me.LblCampo11 = New System.Windows.Forms.Label()
        Me.TxtCampo11 = New System.Windows.Forms.TextBox()
        Me.LblCampo12 = New System.Windows.Forms.Label()
        Me.TxtCampo12 = New System.Windows.Forms.TextBox()
        Me.LblCampo13 = New System.Windows.Forms.Label()
        Me.TxtCampo13 = New System.Windows.Forms.TextBox()
        Me.LblCampo14 = New System.Windows.Forms.Label()
        Me.TxtCampo14 = New System.Windows.Forms.TextBox()
        Me.LblCampo15 = New System.Windows.Forms.Label()
        Me.TxtCampo15 = New System.Windows.Forms.TextBox()
        Me.LblCampo16 = New System.Windows.Forms.Label()
        Me.TxtCampo16 = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.GrpNumeracion.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblProveedor
        '
        Me.LblProveedor.Location = New System.Drawing.Point(12, 9)
        Me.LblProveedor.Name = "LblProveedor"
        Me.LblProveedor.Size = New System.Drawing.Size(470, 22)
        Me.LblProveedor.Text = ""
        Me.LblProveedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Lbldet1
        '
        Me.Lbldet1.Location = New System.Drawing.Point(12, 43)
        Me.Lbldet1.Name = "Lbldet1"
        Me.Lbldet1.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet1.Text = "No definido"
        '
        'TxtDet1
        '
        Me.TxtDet1.Location = New System.Drawing.Point(170, 40)
        Me.TxtDet1.Name = "TxtDet1"
        Me.TxtDet1.Size = New System.Drawing.Size(300, 22)
        '
        'Lbldet2
        '
        Me.Lbldet2.Location = New System.Drawing.Point(12, 73)
        Me.Lbldet2.Name = "Lbldet2"
        Me.Lbldet2.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet2.Text = "No definido"
        '
        'TxtDet2
        '
        Me.TxtDet2.Location = New System.Drawing.Point(170, 70)
        Me.TxtDet2.Name = "TxtDet2"
        Me.TxtDet2.Size = New System.Drawing.Size(300, 22)
        '
        'Lbldet3
        '
        Me.Lbldet3.Location = New System.Drawing.Point(12, 103)
        Me.Lbldet3.Name = "Lbldet3"
        Me.Lbldet3.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet3.Text = "No definido"
        '
        'TxtDet3
        '
        Me.TxtDet3.Location = New System.Drawing.Point(170, 100)
        Me.TxtDet3.Name = "TxtDet3"
        Me.TxtDet3.Size = New System.Drawing.Size(300, 22)
        '
        'Lbldet3Ext
        '
        Me.Lbldet3Ext.Location = New System.Drawing.Point(12, 133)
        Me.Lbldet3Ext.Name = "Lbldet3Ext"
        Me.Lbldet3Ext.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet3Ext.Text = "No definido"
        '
        'TxtDet3Ext
        '
        Me.TxtDet3Ext.Location = New System.Drawing.Point(170, 130)
        Me.TxtDet3Ext.Name = "TxtDet3Ext"
        Me.TxtDet3Ext.Size = New System.Drawing.Size(300, 22)
        '
        'Lbldet4Ext
        '
        Me.Lbldet4Ext.Location = New System.Drawing.Point(12, 163)
        Me.Lbldet4Ext.Name = "Lbldet4Ext"
        Me.Lbldet4Ext.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet4Ext.Text = "No definido"
        '
        'TxtDet4Ext
        '
        Me.TxtDet4Ext.Location = New System.Drawing.Point(170, 160)
        Me.TxtDet4Ext.Name = "TxtDet4Ext"
        Me.TxtDet4Ext.Size = New System.Drawing.Size(300, 22)
        '
        'Lbldet4
        '
        Me.Lbldet4.Location = New System.Drawing.Point(12, 193)
        Me.Lbldet4.Name = "Lbldet4"
        Me.Lbldet4.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet4.Text = "No definido"
        '
        'CmbM1
        '
        Me.CmbM1.Location = New System.Drawing.Point(170, 190)
        Me.CmbM1.Name = "CmbM1"
        Me.CmbM1.Size = New System.Drawing.Size(300, 22)
        Me.CmbM1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Lbldet5
        '
        Me.Lbldet5.Location = New System.Drawing.Point(12, 223)
        Me.Lbldet5.Name = "Lbldet5"
        Me.Lbldet5.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet5.Text = "No definido"
        '
        'CmbM2
        '
        Me.CmbM2.Location = New System.Drawing.Point(170, 220)
        Me.CmbM2.Name = "CmbM2"
        Me.CmbM2.Size = New System.Drawing.Size(300, 22)
        Me.CmbM2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Lbldet6
        '
        Me.Lbldet6.Location = New System.Drawing.Point(12, 253)
        Me.Lbldet6.Name = "Lbldet6"
        Me.Lbldet6.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet6.Text = "No definido"
        '
        'CmbM3
        '
        Me.CmbM3.Location = New System.Drawing.Point(170, 250)
        Me.CmbM3.Name = "CmbM3"
        Me.CmbM3.Size = New System.Drawing.Size(300, 22)
        Me.CmbM3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Lbldet7
        '
        Me.Lbldet7.Location = New System.Drawing.Point(12, 283)
        Me.Lbldet7.Name = "Lbldet7"
        Me.Lbldet7.Size = New System.Drawing.Size(150, 20)
        Me.Lbldet7.Text = "No definido"
        '
        'CmbM4
        '
        Me.CmbM4.Location = New System.Drawing.Point(170, 280)
        Me.CmbM4.Name = "CmbM4"
        Me.CmbM4.Size = New System.Drawing.Size(300, 22)
        Me.CmbM4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GrpNumeracion
        '
        Me.GrpNumeracion.Controls.Add(Me.LblCampo7)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo7)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo8)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo8)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo9)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo9)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo10)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo10)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo11)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo11)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo12)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo12)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo13)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo13)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo14)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo14)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo15)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo15)
        Me.GrpNumeracion.Controls.Add(Me.LblCampo16)
        Me.GrpNumeracion.Controls.Add(Me.TxtCampo16)
        Me.GrpNumeracion.Location = New System.Drawing.Point(12, 310)
        Me.GrpNumeracion.Name = "GrpNumeracion"
        Me.GrpNumeracion.Size = New System.Drawing.Size(458, 175)
        Me.GrpNumeracion.Text = "Resolución y numeración"
        '
        'LblCampo7
        '
        Me.LblCampo7.Location = New System.Drawing.Point(8, 27)
        Me.LblCampo7.Name = "LblCampo7"
        Me.LblCampo7.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo7.Text = "Resolución"
        '
        'TxtCampo7
        '
        Me.TxtCampo7.Location = New System.Drawing.Point(120, 24)
        Me.TxtCampo7.Name = "TxtCampo7"
        Me.TxtCampo7.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo8
        '
        Me.LblCampo8.Location = New System.Drawing.Point(8, 56)
        Me.LblCampo8.Name = "LblCampo8"
        Me.LblCampo8.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo8.Text = "Desde (1)"
        '
        'TxtCampo8
        '
        Me.TxtCampo8.Location = New System.Drawing.Point(120, 53)
        Me.TxtCampo8.Name = "TxtCampo8"
        Me.TxtCampo8.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo9
        '
        Me.LblCampo9.Location = New System.Drawing.Point(8, 85)
        Me.LblCampo9.Name = "LblCampo9"
        Me.LblCampo9.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo9.Text = "Hasta (1)"
        '
        'TxtCampo9
        '
        Me.TxtCampo9.Location = New System.Drawing.Point(120, 82)
        Me.TxtCampo9.Name = "TxtCampo9"
        Me.TxtCampo9.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo10
        '
        Me.LblCampo10.Location = New System.Drawing.Point(8, 114)
        Me.LblCampo10.Name = "LblCampo10"
        Me.LblCampo10.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo10.Text = "Desde (2)"
        '
        'TxtCampo10
        '
        Me.TxtCampo10.Location = New System.Drawing.Point(120, 111)
        Me.TxtCampo10.Name = "TxtCampo10"
        Me.TxtCampo10.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo11
        '
        Me.LblCampo11.Location = New System.Drawing.Point(8, 143)
        Me.LblCampo11.Name = "LblCampo11"
        Me.LblCampo11.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo11.Text = "Hasta (2)"
        '
        'TxtCampo11
        '
        Me.TxtCampo11.Location = New System.Drawing.Point(120, 140)
        Me.TxtCampo11.Name = "TxtCampo11"
        Me.TxtCampo11.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo12
        '
        Me.LblCampo12.Location = New System.Drawing.Point(233, 27)
        Me.LblCampo12.Name = "LblCampo12"
        Me.LblCampo12.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo12.Text = "Prefijo factura (1)"
        '
        'TxtCampo12
        '
        Me.TxtCampo12.Location = New System.Drawing.Point(345, 24)
        Me.TxtCampo12.Name = "TxtCampo12"
        Me.TxtCampo12.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo13
        '
        Me.LblCampo13.Location = New System.Drawing.Point(233, 56)
        Me.LblCampo13.Name = "LblCampo13"
        Me.LblCampo13.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo13.Text = "Prefijo factura (2)"
        '
        'TxtCampo13
        '
        Me.TxtCampo13.Location = New System.Drawing.Point(345, 53)
        Me.TxtCampo13.Name = "TxtCampo13"
        Me.TxtCampo13.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo14
        '
        Me.LblCampo14.Location = New System.Drawing.Point(233, 85)
        Me.LblCampo14.Name = "LblCampo14"
        Me.LblCampo14.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo14.Text = "Prefijo nota crédito"
        '
        'TxtCampo14
        '
        Me.TxtCampo14.Location = New System.Drawing.Point(345, 82)
        Me.TxtCampo14.Name = "TxtCampo14"
        Me.TxtCampo14.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo15
        '
        Me.LblCampo15.Location = New System.Drawing.Point(233, 114)
        Me.LblCampo15.Name = "LblCampo15"
        Me.LblCampo15.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo15.Text = "Prefijo nota débito"
        '
        'TxtCampo15
        '
        Me.TxtCampo15.Location = New System.Drawing.Point(345, 111)
        Me.TxtCampo15.Name = "TxtCampo15"
        Me.TxtCampo15.Size = New System.Drawing.Size(100, 22)
        '
        'LblCampo16
        '
        Me.LblCampo16.Location = New System.Drawing.Point(233, 143)
        Me.LblCampo16.Name = "LblCampo16"
        Me.LblCampo16.Size = New System.Drawing.Size(110, 20)
        Me.LblCampo16.Text = "Prefijo nota ajuste"
        '
        'TxtCampo16
        '
        Me.TxtCampo16.Location = New System.Drawing.Point(345, 140)
        Me.TxtCampo16.Name = "TxtCampo16"
        Me.TxtCampo16.Size = New System.Drawing.Size(100, 22)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(290, 495)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(85, 28)
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(385, 495)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancelar.Text = "Cancelar"
        '
        'Fact_digi_config
        '
        Me.ClientSize = New System.Drawing.Size(484, 535)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.GrpNumeracion)
        Me.Controls.Add(Me.CmbM4)
        Me.Controls.Add(Me.Lbldet7)
        Me.Controls.Add(Me.CmbM3)
        Me.Controls.Add(Me.Lbldet6)
        Me.Controls.Add(Me.CmbM2)
        Me.Controls.Add(Me.Lbldet5)
        Me.Controls.Add(Me.CmbM1)
        Me.Controls.Add(Me.Lbldet4)
        Me.Controls.Add(Me.TxtDet4Ext)
        Me.Controls.Add(Me.Lbldet4Ext)
        Me.Controls.Add(Me.TxtDet3Ext)
        Me.Controls.Add(Me.Lbldet3Ext)
        Me.Controls.Add(Me.TxtDet3)
        Me.Controls.Add(Me.Lbldet3)
        Me.Controls.Add(Me.TxtDet2)
        Me.Controls.Add(Me.Lbldet2)
        Me.Controls.Add(Me.TxtDet1)
        Me.Controls.Add(Me.Lbldet1)
        Me.Controls.Add(Me.LblProveedor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.BtnGuardar
        Me.CancelButton = Me.BtnCancelar
        Me.Name = "Fact_digi_config"
        Me.Text = "Configuración de Factura Digital"
        Me.GrpNumeracion.ResumeLayout(False)
        Me.GrpNumeracion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblProveedor As System.Windows.Forms.Label
    Friend WithEvents Lbldet1 As System.Windows.Forms.Label
    Friend WithEvents TxtDet1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbldet2 As System.Windows.Forms.Label
    Friend WithEvents TxtDet2 As System.Windows.Forms.TextBox
    Friend WithEvents Lbldet3 As System.Windows.Forms.Label
    Friend WithEvents TxtDet3 As System.Windows.Forms.TextBox
    Friend WithEvents Lbldet3Ext As System.Windows.Forms.Label
    Friend WithEvents TxtDet3Ext As System.Windows.Forms.TextBox
    Friend WithEvents Lbldet4Ext As System.Windows.Forms.Label
    Friend WithEvents TxtDet4Ext As System.Windows.Forms.TextBox
    Friend WithEvents Lbldet4 As System.Windows.Forms.Label
    Friend WithEvents CmbM1 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbldet5 As System.Windows.Forms.Label
    Friend WithEvents CmbM2 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbldet6 As System.Windows.Forms.Label
    Friend WithEvents CmbM3 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbldet7 As System.Windows.Forms.Label
    Friend WithEvents CmbM4 As System.Windows.Forms.ComboBox
    Friend WithEvents GrpNumeracion As System.Windows.Forms.GroupBox
    Friend WithEvents LblCampo7 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo7 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo8 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo8 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo9 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo9 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo10 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo10 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo11 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo11 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo12 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo12 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo13 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo13 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo14 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo14 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo15 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo15 As System.Windows.Forms.TextBox
    Friend WithEvents LblCampo16 As System.Windows.Forms.Label
    Friend WithEvents TxtCampo16 As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

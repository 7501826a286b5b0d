<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClienteSet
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
        Me.lblid = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbjuridico = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblid
        '
        Me.lblid.Location = New System.Drawing.Point(12, 8)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(100, 20)
        Me.lblid.Text = "0"
        Me.lblid.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.Text = "RIF / CI"
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(150, 12)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(320, 22)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 20)
        Me.Label2.Text = "Nombre o Razón Social"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(150, 42)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(320, 22)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.Text = "Dirección"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(150, 72)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(320, 22)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.Text = "Teléfono"
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(150, 102)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(320, 22)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.Text = "Correo"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(150, 132)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(320, 22)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 20)
        Me.Label6.Text = "Identificación"
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Location = New System.Drawing.Point(150, 162)
        Me.cmbidentifica.Name = "cmbidentifica"
        Me.cmbidentifica.Size = New System.Drawing.Size(320, 22)
        Me.cmbidentifica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 20)
        Me.Label7.Text = "Contribuyente"
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Location = New System.Drawing.Point(150, 192)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        Me.cmbcontribuye.Size = New System.Drawing.Size(320, 22)
        Me.cmbcontribuye.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 20)
        Me.Label8.Text = "Persona"
        '
        'cmbjuridico
        '
        Me.cmbjuridico.Location = New System.Drawing.Point(150, 222)
        Me.cmbjuridico.Name = "cmbjuridico"
        Me.cmbjuridico.Size = New System.Drawing.Size(320, 22)
        Me.cmbjuridico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 20)
        Me.Label9.Text = "Datos internos"
        '
        'txtextras
        '
        Me.txtextras.Location = New System.Drawing.Point(150, 252)
        Me.txtextras.Name = "txtextras"
        Me.txtextras.Size = New System.Drawing.Size(320, 22)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(290, 287)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(85, 28)
        Me.BtnGuardar.Text = "Guardar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(385, 287)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancelar.Text = "Cancelar"
        '
        'ClienteSet
        '
        Me.ClientSize = New System.Drawing.Size(484, 327)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.txtextras)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbjuridico)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmbcontribuye)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmbidentifica)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txttel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdir)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtrif)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.BtnGuardar
        Me.CancelButton = Me.BtnCancelar
        Me.Name = "ClienteSet"
        Me.Text = "Datos del Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txttel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbidentifica As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbcontribuye As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbjuridico As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtextras As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

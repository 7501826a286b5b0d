<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfRut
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtservidor = New System.Windows.Forms.TextBox()
        Me.chkremoto = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbase = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtrutamain = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtrutabackup = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtrutamysql = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtsede = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnube = New System.Windows.Forms.TextBox()
        Me.chkinstancias = New System.Windows.Forms.CheckBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.Text = "Nombre de la empresa:"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(196, 14)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(340, 22)
        Me.txtnombre.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 18)
        Me.Label2.Text = "Servidor:"
        '
        'txtservidor
        '
        Me.txtservidor.Location = New System.Drawing.Point(196, 44)
        Me.txtservidor.Name = "txtservidor"
        Me.txtservidor.Size = New System.Drawing.Size(340, 22)
        Me.txtservidor.TabIndex = 1
        '
        'chkremoto
        '
        Me.chkremoto.AutoSize = True
        Me.chkremoto.Location = New System.Drawing.Point(196, 74)
        Me.chkremoto.Name = "chkremoto"
        Me.chkremoto.TabIndex = 2
        Me.chkremoto.Text = "Servidor remoto"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 18)
        Me.Label3.Text = "Base de datos:"
        '
        'txtbase
        '
        Me.txtbase.Location = New System.Drawing.Point(196, 104)
        Me.txtbase.Name = "txtbase"
        Me.txtbase.Size = New System.Drawing.Size(340, 22)
        Me.txtbase.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 18)
        Me.Label4.Text = "Número de la base de datos:"
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(196, 134)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(340, 22)
        Me.txtnumero.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 18)
        Me.Label5.Text = "Usuario de la base de datos:"
        '
        'txtusuario
        '
        Me.txtusuario.Location = New System.Drawing.Point(196, 164)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(340, 22)
        Me.txtusuario.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 18)
        Me.Label6.Text = "Contraseña:"
        '
        'txtclave
        '
        Me.txtclave.Location = New System.Drawing.Point(196, 194)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(340, 22)
        Me.txtclave.TabIndex = 6
        Me.txtclave.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 18)
        Me.Label7.Text = "Carpeta principal:"
        '
        'txtrutamain
        '
        Me.txtrutamain.Location = New System.Drawing.Point(196, 224)
        Me.txtrutamain.Name = "txtrutamain"
        Me.txtrutamain.Size = New System.Drawing.Size(340, 22)
        Me.txtrutamain.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(180, 18)
        Me.Label8.Text = "Carpeta de respaldos:"
        '
        'txtrutabackup
        '
        Me.txtrutabackup.Location = New System.Drawing.Point(196, 254)
        Me.txtrutabackup.Name = "txtrutabackup"
        Me.txtrutabackup.Size = New System.Drawing.Size(340, 22)
        Me.txtrutabackup.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 287)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(180, 18)
        Me.Label9.Text = "Carpeta de MySQL:"
        '
        'txtrutamysql
        '
        Me.txtrutamysql.Location = New System.Drawing.Point(196, 284)
        Me.txtrutamysql.Name = "txtrutamysql"
        Me.txtrutamysql.Size = New System.Drawing.Size(340, 22)
        Me.txtrutamysql.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 317)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 18)
        Me.Label10.Text = "Número de sede:"
        '
        'txtsede
        '
        Me.txtsede.Location = New System.Drawing.Point(196, 314)
        Me.txtsede.Name = "txtsede"
        Me.txtsede.Size = New System.Drawing.Size(340, 22)
        Me.txtsede.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 347)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(180, 18)
        Me.Label11.Text = "Carpeta en la nube:"
        '
        'txtnube
        '
        Me.txtnube.Location = New System.Drawing.Point(196, 344)
        Me.txtnube.Name = "txtnube"
        Me.txtnube.Size = New System.Drawing.Size(340, 22)
        Me.txtnube.TabIndex = 11
        '
        'chkinstancias
        '
        Me.chkinstancias.AutoSize = True
        Me.chkinstancias.Location = New System.Drawing.Point(196, 374)
        Me.chkinstancias.Name = "chkinstancias"
        Me.chkinstancias.TabIndex = 12
        Me.chkinstancias.Text = "Permitir varias instancias del programa"
        '
        'btnguardar
        '
        Me.btnguardar.Location = New System.Drawing.Point(350, 410)
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.Size = New System.Drawing.Size(90, 28)
        Me.btnguardar.TabIndex = 13
        Me.btnguardar.Text = "Guardar"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(446, 410)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(90, 28)
        Me.btnexit.TabIndex = 14
        Me.btnexit.Text = "Cerrar"
        '
        'ConfRut
        '
        Me.AcceptButton = Me.btnguardar
        Me.ClientSize = New System.Drawing.Size(552, 450)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtservidor)
        Me.Controls.Add(Me.chkremoto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtbase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtnumero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtusuario)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtrutamain)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtrutabackup)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtrutamysql)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtsede)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtnube)
        Me.Controls.Add(Me.chkinstancias)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btnexit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfRut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos del Servidor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtservidor As System.Windows.Forms.TextBox
    Friend WithEvents chkremoto As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbase As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtusuario As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtrutamain As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtrutabackup As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtrutamysql As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtsede As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtnube As System.Windows.Forms.TextBox
    Friend WithEvents chkinstancias As System.Windows.Forms.CheckBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class

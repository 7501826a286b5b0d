<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RperoMain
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
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.lblequipo = New System.Windows.Forms.Label()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.btnactivar = New System.Windows.Forms.Button()
        Me.btncerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblempresa
        '
        Me.lblempresa.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblempresa.Location = New System.Drawing.Point(12, 12)
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(400, 22)
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(12, 40)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(400, 18)
        '
        'lblequipo
        '
        Me.lblequipo.Location = New System.Drawing.Point(12, 62)
        Me.lblequipo.Name = "lblequipo"
        Me.lblequipo.Size = New System.Drawing.Size(400, 18)
        '
        'lblestado
        '
        Me.lblestado.ForeColor = System.Drawing.Color.DarkRed
        Me.lblestado.Location = New System.Drawing.Point(12, 84)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(400, 18)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 18)
        Me.Label1.Text = "Clave de activación:"
        '
        'txtclave
        '
        Me.txtclave.Location = New System.Drawing.Point(148, 111)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(264, 22)
        Me.txtclave.TabIndex = 0
        '
        'btnactivar
        '
        Me.btnactivar.Location = New System.Drawing.Point(226, 146)
        Me.btnactivar.Name = "btnactivar"
        Me.btnactivar.Size = New System.Drawing.Size(90, 28)
        Me.btnactivar.TabIndex = 1
        Me.btnactivar.Text = "Activar"
        '
        'btncerrar
        '
        Me.btncerrar.Location = New System.Drawing.Point(322, 146)
        Me.btncerrar.Name = "btncerrar"
        Me.btncerrar.Size = New System.Drawing.Size(90, 28)
        Me.btncerrar.TabIndex = 2
        Me.btncerrar.Text = "Cerrar"
        '
        'RperoMain
        '
        Me.AcceptButton = Me.btnactivar
        Me.CancelButton = Me.btncerrar
        Me.ClientSize = New System.Drawing.Size(426, 188)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.lblequipo)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.btnactivar)
        Me.Controls.Add(Me.btncerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RperoMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activar Programa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents lblequipo As System.Windows.Forms.Label
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents btnactivar As System.Windows.Forms.Button
    Friend WithEvents btncerrar As System.Windows.Forms.Button
End Class

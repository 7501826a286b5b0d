<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaldoaFavAll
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
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblMon1 = New System.Windows.Forms.Label()
        Me.LblDisp1 = New System.Windows.Forms.Label()
        Me.TxtUsar1 = New System.Windows.Forms.TextBox()
        Me.LblMon2 = New System.Windows.Forms.Label()
        Me.LblDisp2 = New System.Windows.Forms.Label()
        Me.TxtUsar2 = New System.Windows.Forms.TextBox()
        Me.LblMon3 = New System.Windows.Forms.Label()
        Me.LblDisp3 = New System.Windows.Forms.Label()
        Me.TxtUsar3 = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.Location = New System.Drawing.Point(12, 9)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(396, 22)
        Me.LblTitulo.Text = "Saldo a Favor"
        Me.LblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "Moneda"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(118, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 20)
        Me.Label2.Text = "Disponible"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(260, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.Text = "A utilizar"
        '
        'LblMon1
        '
        Me.LblMon1.Location = New System.Drawing.Point(12, 66)
        Me.LblMon1.Name = "LblMon1"
        Me.LblMon1.Size = New System.Drawing.Size(100, 20)
        Me.LblMon1.Text = ""
        '
        'LblDisp1
        '
        Me.LblDisp1.Location = New System.Drawing.Point(118, 64)
        Me.LblDisp1.Name = "LblDisp1"
        Me.LblDisp1.Size = New System.Drawing.Size(130, 22)
        Me.LblDisp1.Text = "0"
        Me.LblDisp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDisp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUsar1
        '
        Me.TxtUsar1.Location = New System.Drawing.Point(260, 64)
        Me.TxtUsar1.Name = "TxtUsar1"
        Me.TxtUsar1.Size = New System.Drawing.Size(130, 20)
        Me.TxtUsar1.Text = "0"
        Me.TxtUsar1.TabIndex = 6
        Me.TxtUsar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblMon2
        '
        Me.LblMon2.Location = New System.Drawing.Point(12, 94)
        Me.LblMon2.Name = "LblMon2"
        Me.LblMon2.Size = New System.Drawing.Size(100, 20)
        Me.LblMon2.Text = ""
        '
        'LblDisp2
        '
        Me.LblDisp2.Location = New System.Drawing.Point(118, 92)
        Me.LblDisp2.Name = "LblDisp2"
        Me.LblDisp2.Size = New System.Drawing.Size(130, 22)
        Me.LblDisp2.Text = "0"
        Me.LblDisp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDisp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUsar2
        '
        Me.TxtUsar2.Location = New System.Drawing.Point(260, 92)
        Me.TxtUsar2.Name = "TxtUsar2"
        Me.TxtUsar2.Size = New System.Drawing.Size(130, 20)
        Me.TxtUsar2.Text = "0"
        Me.TxtUsar2.TabIndex = 9
        Me.TxtUsar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblMon3
        '
        Me.LblMon3.Location = New System.Drawing.Point(12, 122)
        Me.LblMon3.Name = "LblMon3"
        Me.LblMon3.Size = New System.Drawing.Size(100, 20)
        Me.LblMon3.Text = ""
        '
        'LblDisp3
        '
        Me.LblDisp3.Location = New System.Drawing.Point(118, 120)
        Me.LblDisp3.Name = "LblDisp3"
        Me.LblDisp3.Size = New System.Drawing.Size(130, 22)
        Me.LblDisp3.Text = "0"
        Me.LblDisp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDisp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUsar3
        '
        Me.TxtUsar3.Location = New System.Drawing.Point(260, 120)
        Me.TxtUsar3.Name = "TxtUsar3"
        Me.TxtUsar3.Size = New System.Drawing.Size(130, 20)
        Me.TxtUsar3.Text = "0"
        Me.TxtUsar3.TabIndex = 12
        Me.TxtUsar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(214, 176)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.BtnAceptar.Text = "&Aceptar"
        Me.BtnAceptar.TabIndex = 13
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(310, 176)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancelar.Text = "&Cancelar"
        Me.BtnCancelar.TabIndex = 14
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'SaldoaFavAll
        '
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 220)
        Me.Controls.Add(Me.LblTitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblMon1)
        Me.Controls.Add(Me.LblDisp1)
        Me.Controls.Add(Me.TxtUsar1)
        Me.Controls.Add(Me.LblMon2)
        Me.Controls.Add(Me.LblDisp2)
        Me.Controls.Add(Me.TxtUsar2)
        Me.Controls.Add(Me.LblMon3)
        Me.Controls.Add(Me.LblDisp3)
        Me.Controls.Add(Me.TxtUsar3)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaldoaFavAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Saldos a Favor del Cliente"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblMon1 As System.Windows.Forms.Label
    Friend WithEvents LblDisp1 As System.Windows.Forms.Label
    Friend WithEvents TxtUsar1 As System.Windows.Forms.TextBox
    Friend WithEvents LblMon2 As System.Windows.Forms.Label
    Friend WithEvents LblDisp2 As System.Windows.Forms.Label
    Friend WithEvents TxtUsar2 As System.Windows.Forms.TextBox
    Friend WithEvents LblMon3 As System.Windows.Forms.Label
    Friend WithEvents LblDisp3 As System.Windows.Forms.Label
    Friend WithEvents TxtUsar3 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

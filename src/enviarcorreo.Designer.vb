<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class enviarcorreo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrecip = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.BtnAdjunto = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.BtnEnviar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Para"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        '
        'txtrecip
        '
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Location = New System.Drawing.Point(88, 12)
        Me.txtrecip.Size = New System.Drawing.Size(420, 20)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Asunto"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        '
        'TextBox1
        '
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Location = New System.Drawing.Point(88, 40)
        Me.TextBox1.Size = New System.Drawing.Size(420, 20)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Adjunto"
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        '
        'TextBox2
        '
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Location = New System.Drawing.Point(88, 68)
        Me.TextBox2.Size = New System.Drawing.Size(336, 20)
        '
        'BtnAdjunto
        '
        Me.BtnAdjunto.Name = "BtnAdjunto"
        Me.BtnAdjunto.Location = New System.Drawing.Point(428, 64)
        Me.BtnAdjunto.Size = New System.Drawing.Size(80, 30)
        Me.BtnAdjunto.Text = "..."
        Me.BtnAdjunto.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Mensaje"
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Size = New System.Drawing.Size(70, 18)
        '
        'TextBox3
        '
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Location = New System.Drawing.Point(88, 96)
        Me.TextBox3.Size = New System.Drawing.Size(420, 210)
        Me.TextBox3.Multiline = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'BtnEnviar
        '
        Me.BtnEnviar.Name = "BtnEnviar"
        Me.BtnEnviar.Location = New System.Drawing.Point(300, 318)
        Me.BtnEnviar.Size = New System.Drawing.Size(102, 30)
        Me.BtnEnviar.Text = "Enviar"
        Me.BtnEnviar.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Location = New System.Drawing.Point(406, 318)
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'enviarcorreo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 360)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.BtnEnviar)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnAdjunto)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtrecip)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.BtnSalir
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "enviarcorreo"
        Me.Text = "Enviar Correo Electrónico"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtrecip As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdjunto As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents BtnEnviar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataTicketServer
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
        Me.Txtserver = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtdatabase = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRutPass = New System.Windows.Forms.TextBox()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.BtnProbar = New System.Windows.Forms.Button()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Servidor"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        '
        'Txtserver
        '
        Me.Txtserver.Name = "Txtserver"
        Me.Txtserver.Location = New System.Drawing.Point(128, 12)
        Me.Txtserver.Size = New System.Drawing.Size(260, 20)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Base de Datos"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        '
        'Txtdatabase
        '
        Me.Txtdatabase.Name = "Txtdatabase"
        Me.Txtdatabase.Location = New System.Drawing.Point(128, 40)
        Me.Txtdatabase.Size = New System.Drawing.Size(260, 20)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Clave / Ruta"
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        '
        'TxtRutPass
        '
        Me.TxtRutPass.Name = "TxtRutPass"
        Me.TxtRutPass.Location = New System.Drawing.Point(128, 68)
        Me.TxtRutPass.Size = New System.Drawing.Size(260, 20)
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Location = New System.Drawing.Point(12, 96)
        Me.lblestado.Size = New System.Drawing.Size(376, 18)
        Me.lblestado.ForeColor = System.Drawing.Color.Maroon
        '
        'BtnProbar
        '
        Me.BtnProbar.Name = "BtnProbar"
        Me.BtnProbar.Location = New System.Drawing.Point(74, 128)
        Me.BtnProbar.Size = New System.Drawing.Size(102, 30)
        Me.BtnProbar.Text = "Probar"
        Me.BtnProbar.UseVisualStyleBackColor = True
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Location = New System.Drawing.Point(180, 128)
        Me.BtnAceptar.Size = New System.Drawing.Size(102, 30)
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Location = New System.Drawing.Point(286, 128)
        Me.BtnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'DataTicketServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 170)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnProbar)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.TxtRutPass)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txtdatabase)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txtserver)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.BtnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "DataTicketServer"
        Me.Text = "Servidor de Tickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtserver As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtdatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRutPass As System.Windows.Forms.TextBox
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents BtnProbar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

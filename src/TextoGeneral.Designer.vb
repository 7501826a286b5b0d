<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextoGeneral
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
        Me.lbletiqueta = New System.Windows.Forms.Label()
        Me.lblayuda = New System.Windows.Forms.Label()
        Me.txttexto = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbletiqueta
        '
        Me.lbletiqueta.Name = "lbletiqueta"
        Me.lbletiqueta.Location = New System.Drawing.Point(12, 9)
        Me.lbletiqueta.Size = New System.Drawing.Size(396, 22)
        Me.lbletiqueta.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'lblayuda
        '
        Me.lblayuda.Name = "lblayuda"
        Me.lblayuda.Location = New System.Drawing.Point(12, 32)
        Me.lblayuda.Size = New System.Drawing.Size(396, 18)
        Me.lblayuda.ForeColor = System.Drawing.Color.Gray
        '
        'txttexto
        '
        Me.txttexto.Name = "txttexto"
        Me.txttexto.Location = New System.Drawing.Point(12, 54)
        Me.txttexto.Size = New System.Drawing.Size(396, 110)
        Me.txttexto.Multiline = True
        Me.txttexto.MaxLength = 100
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Location = New System.Drawing.Point(200, 176)
        Me.BtnAceptar.Size = New System.Drawing.Size(102, 30)
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Location = New System.Drawing.Point(306, 176)
        Me.BtnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'TextoGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 220)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.txttexto)
        Me.Controls.Add(Me.lblayuda)
        Me.Controls.Add(Me.lbletiqueta)
        Me.CancelButton = Me.BtnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "TextoGeneral"
        Me.Text = "Mensaje"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbletiqueta As System.Windows.Forms.Label
    Friend WithEvents lblayuda As System.Windows.Forms.Label
    Friend WithEvents txttexto As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

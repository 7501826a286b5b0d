<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RperoMain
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
        Me.lblestado = New System.Windows.Forms.Label()
        Me.lblequipo = New System.Windows.Forms.Label()
        Me.lblinfo = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Location = New System.Drawing.Point(12, 12)
        Me.lblestado.Size = New System.Drawing.Size(376, 44)
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblestado.ForeColor = System.Drawing.Color.Navy
        '
        'lblequipo
        '
        Me.lblequipo.Name = "lblequipo"
        Me.lblequipo.Location = New System.Drawing.Point(12, 62)
        Me.lblequipo.Size = New System.Drawing.Size(376, 40)
        '
        'lblinfo
        '
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Location = New System.Drawing.Point(12, 108)
        Me.lblinfo.Size = New System.Drawing.Size(376, 60)
        Me.lblinfo.ForeColor = System.Drawing.Color.Maroon
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Location = New System.Drawing.Point(286, 188)
        Me.BtnCerrar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'RperoMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 230)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.lblinfo)
        Me.Controls.Add(Me.lblequipo)
        Me.Controls.Add(Me.lblestado)
        Me.CancelButton = Me.BtnCerrar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "RperoMain"
        Me.Text = "Licencia del Programa"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents lblequipo As System.Windows.Forms.Label
    Friend WithEvents lblinfo As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

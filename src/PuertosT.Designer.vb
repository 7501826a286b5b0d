<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PuertosT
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
        Me.lbldiposi = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltoshow = New System.Windows.Forms.Label()
        Me.lblademas = New System.Windows.Forms.Label()
        Me.lstpuertos = New System.Windows.Forms.ListBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbldiposi
        '
        Me.lbldiposi.Name = "lbldiposi"
        Me.lbldiposi.Text = "Dispositivo"
        Me.lbldiposi.Location = New System.Drawing.Point(12, 9)
        Me.lbldiposi.Size = New System.Drawing.Size(236, 22)
        Me.lbldiposi.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbldiposi.ForeColor = System.Drawing.Color.Navy
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Puerto actual:"
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Size = New System.Drawing.Size(90, 18)
        '
        'lbltoshow
        '
        Me.lbltoshow.Name = "lbltoshow"
        Me.lbltoshow.Location = New System.Drawing.Point(104, 36)
        Me.lbltoshow.Size = New System.Drawing.Size(144, 18)
        Me.lbltoshow.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'lblademas
        '
        Me.lblademas.Name = "lblademas"
        Me.lblademas.Location = New System.Drawing.Point(12, 58)
        Me.lblademas.Size = New System.Drawing.Size(236, 18)
        Me.lblademas.ForeColor = System.Drawing.Color.Maroon
        '
        'lstpuertos
        '
        Me.lstpuertos.Name = "lstpuertos"
        Me.lstpuertos.Location = New System.Drawing.Point(12, 80)
        Me.lstpuertos.Size = New System.Drawing.Size(236, 199)
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Location = New System.Drawing.Point(40, 288)
        Me.BtnAceptar.Size = New System.Drawing.Size(102, 30)
        Me.BtnAceptar.Text = "Aceptar"
        Me.BtnAceptar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Location = New System.Drawing.Point(146, 288)
        Me.BtnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'PuertosT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 330)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.lstpuertos)
        Me.Controls.Add(Me.lblademas)
        Me.Controls.Add(Me.lbltoshow)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbldiposi)
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "PuertosT"
        Me.Text = "Puerto"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbldiposi As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltoshow As System.Windows.Forms.Label
    Friend WithEvents lblademas As System.Windows.Forms.Label
    Friend WithEvents lstpuertos As System.Windows.Forms.ListBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TiqketQR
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
        Me.lblmensaje = New System.Windows.Forms.Label()
        Me.txtqr = New System.Windows.Forms.TextBox()
        Me.btnprocesar = New System.Windows.Forms.Button()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblmensaje
        '
        Me.lblmensaje.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold)
        Me.lblmensaje.Location = New System.Drawing.Point(12, 12)
        Me.lblmensaje.Size = New System.Drawing.Size(460, 22)
        Me.lblmensaje.Text = ""
        Me.lblmensaje.Name = "lblmensaje"
        '
        'txtqr
        '
        Me.txtqr.Location = New System.Drawing.Point(12, 42)
        Me.txtqr.Size = New System.Drawing.Size(460, 23)
        Me.txtqr.MaxLength = 32000
        Me.txtqr.TabIndex = 0
        Me.txtqr.Name = "txtqr"
        '
        'btnprocesar
        '
        Me.btnprocesar.Location = New System.Drawing.Point(282, 78)
        Me.btnprocesar.Size = New System.Drawing.Size(90, 29)
        Me.btnprocesar.Text = "&Procesar"
        Me.btnprocesar.TabIndex = 1
        Me.btnprocesar.Name = "btnprocesar"
        '
        'btncancelar
        '
        Me.btncancelar.Location = New System.Drawing.Point(382, 78)
        Me.btncancelar.Size = New System.Drawing.Size(90, 29)
        Me.btncancelar.Text = "&Cancelar"
        Me.btncancelar.TabIndex = 2
        Me.btncancelar.Name = "btncancelar"
        '
        'TiqketQR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ClientSize = New System.Drawing.Size(486, 120)
        Me.CancelButton = Me.btncancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ticket QR"
        Me.Controls.Add(Me.lblmensaje)
        Me.Controls.Add(Me.txtqr)
        Me.Controls.Add(Me.btnprocesar)
        Me.Controls.Add(Me.btncancelar)
        Me.Name = "TiqketQR"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblmensaje As System.Windows.Forms.Label
    Friend WithEvents txtqr As System.Windows.Forms.TextBox
    Friend WithEvents btnprocesar As System.Windows.Forms.Button
    Friend WithEvents btncancelar As System.Windows.Forms.Button
End Class

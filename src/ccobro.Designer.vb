<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ccobro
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
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcontacto = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Vence el"
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        '
        'date1
        '
        Me.date1.Name = "date1"
        Me.date1.Location = New System.Drawing.Point(118, 12)
        Me.date1.Size = New System.Drawing.Size(120, 20)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Clave de desbloqueo"
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Size = New System.Drawing.Size(100, 30)
        '
        'txtclave
        '
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Location = New System.Drawing.Point(118, 44)
        Me.txtclave.Size = New System.Drawing.Size(230, 20)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Contacto"
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Size = New System.Drawing.Size(100, 18)
        '
        'txtcontacto
        '
        Me.txtcontacto.Name = "txtcontacto"
        Me.txtcontacto.Location = New System.Drawing.Point(118, 75)
        Me.txtcontacto.Size = New System.Drawing.Size(230, 20)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Location = New System.Drawing.Point(138, 128)
        Me.BtnGuardar.Size = New System.Drawing.Size(102, 30)
        Me.BtnGuardar.Text = "Guardar"
        Me.BtnGuardar.UseVisualStyleBackColor = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Location = New System.Drawing.Point(246, 128)
        Me.BtnCancelar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'ccobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 170)
        Me.Controls.Add(Me.BtnCancelar)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.txtcontacto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtclave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.BtnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "ccobro"
        Me.Text = "Control de Cobro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcontacto As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

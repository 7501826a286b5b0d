<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class backup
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
        Me.rbrespalda = New System.Windows.Forms.RadioButton()
        Me.rbrestaura = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tx2 = New System.Windows.Forms.TextBox()
        Me.BtnRuta = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtarchivo = New System.Windows.Forms.TextBox()
        Me.BtnArchivo = New System.Windows.Forms.Button()
        Me.lblestado = New System.Windows.Forms.Label()
        Me.BtnIniciar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbrespalda
        '
        Me.rbrespalda.Name = "rbrespalda"
        Me.rbrespalda.Location = New System.Drawing.Point(12, 12)
        Me.rbrespalda.Size = New System.Drawing.Size(200, 20)
        Me.rbrespalda.Text = "Realizar copia de seguridad"
        Me.rbrespalda.Checked = True
        '
        'rbrestaura
        '
        Me.rbrestaura.Name = "rbrestaura"
        Me.rbrestaura.Location = New System.Drawing.Point(230, 12)
        Me.rbrestaura.Size = New System.Drawing.Size(200, 20)
        Me.rbrestaura.Text = "Restaurar copia de seguridad"
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Carpeta de copias"
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        '
        'Tx2
        '
        Me.Tx2.Name = "Tx2"
        Me.Tx2.Location = New System.Drawing.Point(12, 64)
        Me.Tx2.Size = New System.Drawing.Size(350, 20)
        '
        'BtnRuta
        '
        Me.BtnRuta.Name = "BtnRuta"
        Me.BtnRuta.Location = New System.Drawing.Point(368, 60)
        Me.BtnRuta.Size = New System.Drawing.Size(80, 30)
        Me.BtnRuta.Text = "..."
        Me.BtnRuta.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Archivo a restaurar"
        Me.Label2.Location = New System.Drawing.Point(12, 94)
        Me.Label2.Size = New System.Drawing.Size(150, 18)
        '
        'txtarchivo
        '
        Me.txtarchivo.Name = "txtarchivo"
        Me.txtarchivo.Location = New System.Drawing.Point(12, 114)
        Me.txtarchivo.Size = New System.Drawing.Size(350, 20)
        Me.txtarchivo.Enabled = False
        '
        'BtnArchivo
        '
        Me.BtnArchivo.Name = "BtnArchivo"
        Me.BtnArchivo.Location = New System.Drawing.Point(368, 110)
        Me.BtnArchivo.Size = New System.Drawing.Size(80, 30)
        Me.BtnArchivo.Text = "..."
        Me.BtnArchivo.UseVisualStyleBackColor = True
        Me.BtnArchivo.Enabled = False
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Location = New System.Drawing.Point(12, 144)
        Me.lblestado.Size = New System.Drawing.Size(436, 36)
        Me.lblestado.ForeColor = System.Drawing.Color.Maroon
        '
        'BtnIniciar
        '
        Me.BtnIniciar.Name = "BtnIniciar"
        Me.BtnIniciar.Location = New System.Drawing.Point(240, 188)
        Me.BtnIniciar.Size = New System.Drawing.Size(102, 30)
        Me.BtnIniciar.Text = "Iniciar"
        Me.BtnIniciar.UseVisualStyleBackColor = True
        '
        'BtnSalir
        '
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Location = New System.Drawing.Point(346, 188)
        Me.BtnSalir.Size = New System.Drawing.Size(102, 30)
        Me.BtnSalir.Text = "Salir"
        Me.BtnSalir.UseVisualStyleBackColor = True
        Me.BtnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 230)
        Me.Controls.Add(Me.BtnSalir)
        Me.Controls.Add(Me.BtnIniciar)
        Me.Controls.Add(Me.lblestado)
        Me.Controls.Add(Me.BtnArchivo)
        Me.Controls.Add(Me.txtarchivo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnRuta)
        Me.Controls.Add(Me.Tx2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbrestaura)
        Me.Controls.Add(Me.rbrespalda)
        Me.CancelButton = Me.BtnSalir
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "backup"
        Me.Text = "Copia de Seguridad"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents rbrespalda As System.Windows.Forms.RadioButton
    Friend WithEvents rbrestaura As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tx2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRuta As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtarchivo As System.Windows.Forms.TextBox
    Friend WithEvents BtnArchivo As System.Windows.Forms.Button
    Friend WithEvents lblestado As System.Windows.Forms.Label
    Friend WithEvents BtnIniciar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class

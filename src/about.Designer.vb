<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about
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
        Me.lblprograma = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.lbllicencia = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblprograma
        '
        Me.lblprograma.Name = "lblprograma"
        Me.lblprograma.Location = New System.Drawing.Point(12, 12)
        Me.lblprograma.Size = New System.Drawing.Size(356, 26)
        Me.lblprograma.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblprograma.ForeColor = System.Drawing.Color.Navy
        '
        'lblversion
        '
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Location = New System.Drawing.Point(12, 42)
        Me.lblversion.Size = New System.Drawing.Size(356, 20)
        '
        'lblempresa
        '
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Location = New System.Drawing.Point(12, 66)
        Me.lblempresa.Size = New System.Drawing.Size(356, 40)
        Me.lblempresa.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'lbllicencia
        '
        Me.lbllicencia.Name = "lbllicencia"
        Me.lbllicencia.Location = New System.Drawing.Point(12, 110)
        Me.lbllicencia.Size = New System.Drawing.Size(356, 40)
        Me.lbllicencia.ForeColor = System.Drawing.Color.Maroon
        '
        'lblbase
        '
        Me.lblbase.Name = "lblbase"
        Me.lblbase.Location = New System.Drawing.Point(12, 152)
        Me.lblbase.Size = New System.Drawing.Size(356, 20)
        Me.lblbase.ForeColor = System.Drawing.Color.Gray
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Location = New System.Drawing.Point(266, 188)
        Me.BtnCerrar.Size = New System.Drawing.Size(102, 30)
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 230)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.lbllicencia)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblprograma)
        Me.CancelButton = Me.BtnCerrar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "about"
        Me.Text = "Acerca de"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblprograma As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents lbllicencia As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

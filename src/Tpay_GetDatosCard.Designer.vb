<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tpay_GetDatosCard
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
        Me.LblOperacion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblMonto = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCedula = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTarjeta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtVence = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtReferencia = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblOperacion
        '
        Me.LblOperacion.Location = New System.Drawing.Point(12, 8)
        Me.LblOperacion.Name = "LblOperacion"
        Me.LblOperacion.Size = New System.Drawing.Size(356, 22)
        Me.LblOperacion.Text = ""
        Me.LblOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Monto"
        '
        'LblMonto
        '
        Me.LblMonto.Location = New System.Drawing.Point(126, 38)
        Me.LblMonto.Name = "LblMonto"
        Me.LblMonto.Size = New System.Drawing.Size(130, 22)
        Me.LblMonto.Text = "0"
        Me.LblMonto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "Cédula titular"
        '
        'TxtCedula
        '
        Me.TxtCedula.Location = New System.Drawing.Point(126, 68)
        Me.TxtCedula.Name = "TxtCedula"
        Me.TxtCedula.Size = New System.Drawing.Size(130, 20)
        Me.TxtCedula.Text = ""
        Me.TxtCedula.TabIndex = 4
        Me.TxtCedula.MaxLength = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 18)
        Me.Label3.Text = "Nro. Tarjeta"
        '
        'TxtTarjeta
        '
        Me.TxtTarjeta.Location = New System.Drawing.Point(126, 96)
        Me.TxtTarjeta.Name = "TxtTarjeta"
        Me.TxtTarjeta.Size = New System.Drawing.Size(180, 20)
        Me.TxtTarjeta.Text = ""
        Me.TxtTarjeta.TabIndex = 6
        Me.TxtTarjeta.MaxLength = 19
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 18)
        Me.Label4.Text = "Vence (MM/AA)"
        '
        'TxtVence
        '
        Me.TxtVence.Location = New System.Drawing.Point(126, 124)
        Me.TxtVence.Name = "TxtVence"
        Me.TxtVence.Size = New System.Drawing.Size(60, 20)
        Me.TxtVence.Text = ""
        Me.TxtVence.TabIndex = 8
        Me.TxtVence.MaxLength = 5
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 18)
        Me.Label5.Text = "Referencia"
        '
        'TxtReferencia
        '
        Me.TxtReferencia.Location = New System.Drawing.Point(126, 152)
        Me.TxtReferencia.Name = "TxtReferencia"
        Me.TxtReferencia.Size = New System.Drawing.Size(180, 20)
        Me.TxtReferencia.Text = ""
        Me.TxtReferencia.TabIndex = 10
        Me.TxtReferencia.MaxLength = 20
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(182, 206)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(90, 28)
        Me.BtnAceptar.Text = "&Procesar"
        Me.BtnAceptar.TabIndex = 11
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(278, 206)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancelar.Text = "&Cancelar"
        Me.BtnCancelar.TabIndex = 12
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Tpay_GetDatosCard
        '
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 250)
        Me.Controls.Add(Me.LblOperacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblMonto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCedula)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtTarjeta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtVence)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtReferencia)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tpay_GetDatosCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos de la Tarjeta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblOperacion As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblMonto As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCedula As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtVence As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MediosPagosAdd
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
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblFalta = New System.Windows.Forms.Label()
        Me.LblDisponible = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbMedio = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.LblTasa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtRef = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(396, 22)
        Me.LblTitulo.Text = "Registrar Pago"
        Me.LblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.Text = "Falta"
        '
        'LblFalta
        '
        Me.LblFalta.Location = New System.Drawing.Point(116, 38)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Size = New System.Drawing.Size(120, 22)
        Me.LblFalta.Text = "0"
        Me.LblFalta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDisponible
        '
        Me.LblDisponible.Location = New System.Drawing.Point(244, 40)
        Me.LblDisponible.Name = "LblDisponible"
        Me.LblDisponible.Size = New System.Drawing.Size(160, 18)
        Me.LblDisponible.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.Text = "Medio de pago"
        '
        'CmbMedio
        '
        Me.CmbMedio.Location = New System.Drawing.Point(116, 68)
        Me.CmbMedio.Name = "CmbMedio"
        Me.CmbMedio.Size = New System.Drawing.Size(160, 21)
        Me.CmbMedio.Text = ""
        Me.CmbMedio.TabIndex = 5
        Me.CmbMedio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 18)
        Me.Label3.Text = "Moneda"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Location = New System.Drawing.Point(116, 96)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(100, 21)
        Me.CmbMoneda.Text = ""
        Me.CmbMoneda.TabIndex = 7
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'LblTasa
        '
        Me.LblTasa.Location = New System.Drawing.Point(224, 98)
        Me.LblTasa.Name = "LblTasa"
        Me.LblTasa.Size = New System.Drawing.Size(180, 18)
        Me.LblTasa.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 18)
        Me.Label4.Text = "Monto"
        '
        'TxtMonto
        '
        Me.TxtMonto.Location = New System.Drawing.Point(116, 124)
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Size = New System.Drawing.Size(120, 20)
        Me.TxtMonto.Text = ""
        Me.TxtMonto.TabIndex = 10
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.Text = "Referencia"
        '
        'TxtRef
        '
        Me.TxtRef.Location = New System.Drawing.Point(116, 152)
        Me.TxtRef.Name = "TxtRef"
        Me.TxtRef.Size = New System.Drawing.Size(160, 20)
        Me.TxtRef.Text = ""
        Me.TxtRef.TabIndex = 12
        Me.TxtRef.MaxLength = 20
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(222, 190)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAceptar.Text = "&Aceptar"
        Me.BtnAceptar.TabIndex = 13
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(315, 190)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancelar.Text = "&Cancelar"
        Me.BtnCancelar.TabIndex = 14
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'MediosPagosAdd
        '
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 230)
        Me.Controls.Add(Me.LblTitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblFalta)
        Me.Controls.Add(Me.LblDisponible)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbMedio)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.LblTasa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtRef)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MediosPagosAdd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Medios de Pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblFalta As System.Windows.Forms.Label
    Friend WithEvents LblDisponible As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbMedio As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents LblTasa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtRef As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TpayComun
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
        Me.LblMonedaPago = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblEquivale = New System.Windows.Forms.Label()
        Me.LblBanco = New System.Windows.Forms.Label()
        Me.TxtBanco = New System.Windows.Forms.TextBox()
        Me.LblRef = New System.Windows.Forms.Label()
        Me.TxtRef = New System.Windows.Forms.TextBox()
        Me.LblTitular = New System.Windows.Forms.Label()
        Me.TxtTitular = New System.Windows.Forms.TextBox()
        Me.BtnAceptar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblTitulo
        '
        Me.LblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitulo.Location = New System.Drawing.Point(12, 9)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(360, 24)
        Me.LblTitulo.Text = "Pago"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.Text = "Falta por pagar"
        '
        'LblFalta
        '
        Me.LblFalta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFalta.Location = New System.Drawing.Point(148, 42)
        Me.LblFalta.Name = "LblFalta"
        Me.LblFalta.Size = New System.Drawing.Size(140, 22)
        Me.LblFalta.Text = "0"
        Me.LblFalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMonedaPago
        '
        Me.LblMonedaPago.Location = New System.Drawing.Point(294, 44)
        Me.LblMonedaPago.Name = "LblMonedaPago"
        Me.LblMonedaPago.Size = New System.Drawing.Size(78, 20)
        Me.LblMonedaPago.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 20)
        Me.Label2.Text = "Monto"
        '
        'TxtMonto
        '
        Me.TxtMonto.Location = New System.Drawing.Point(148, 72)
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Size = New System.Drawing.Size(140, 20)
        Me.TxtMonto.TabIndex = 0
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 20)
        Me.Label3.Text = "Equivale a"
        '
        'LblEquivale
        '
        Me.LblEquivale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEquivale.Location = New System.Drawing.Point(148, 100)
        Me.LblEquivale.Name = "LblEquivale"
        Me.LblEquivale.Size = New System.Drawing.Size(140, 22)
        Me.LblEquivale.Text = "0"
        Me.LblEquivale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBanco
        '
        Me.LblBanco.Location = New System.Drawing.Point(12, 132)
        Me.LblBanco.Name = "LblBanco"
        Me.LblBanco.Size = New System.Drawing.Size(130, 20)
        Me.LblBanco.Text = "Banco / Emisor"
        '
        'TxtBanco
        '
        Me.TxtBanco.Location = New System.Drawing.Point(148, 130)
        Me.TxtBanco.MaxLength = 20
        Me.TxtBanco.Name = "TxtBanco"
        Me.TxtBanco.Size = New System.Drawing.Size(224, 20)
        Me.TxtBanco.TabIndex = 1
        '
        'LblRef
        '
        Me.LblRef.Location = New System.Drawing.Point(12, 160)
        Me.LblRef.Name = "LblRef"
        Me.LblRef.Size = New System.Drawing.Size(130, 20)
        Me.LblRef.Text = "Referencia"
        '
        'TxtRef
        '
        Me.TxtRef.Location = New System.Drawing.Point(148, 158)
        Me.TxtRef.MaxLength = 20
        Me.TxtRef.Name = "TxtRef"
        Me.TxtRef.Size = New System.Drawing.Size(224, 20)
        Me.TxtRef.TabIndex = 2
        '
        'LblTitular
        '
        Me.LblTitular.Location = New System.Drawing.Point(12, 188)
        Me.LblTitular.Name = "LblTitular"
        Me.LblTitular.Size = New System.Drawing.Size(130, 20)
        Me.LblTitular.Text = "Titular / Teléfono"
        '
        'TxtTitular
        '
        Me.TxtTitular.Location = New System.Drawing.Point(148, 186)
        Me.TxtTitular.MaxLength = 20
        Me.TxtTitular.Name = "TxtTitular"
        Me.TxtTitular.Size = New System.Drawing.Size(224, 20)
        Me.TxtTitular.TabIndex = 3
        '
        'BtnAceptar
        '
        Me.BtnAceptar.Location = New System.Drawing.Point(196, 222)
        Me.BtnAceptar.Name = "BtnAceptar"
        Me.BtnAceptar.Size = New System.Drawing.Size(85, 28)
        Me.BtnAceptar.TabIndex = 4
        Me.BtnAceptar.Text = "&Aceptar"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancelar.Location = New System.Drawing.Point(287, 222)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancelar.TabIndex = 5
        Me.BtnCancelar.Text = "&Cancelar"
        '
        'TpayComun
        '
        Me.AcceptButton = Me.BtnAceptar
        Me.CancelButton = Me.BtnCancelar
        Me.ClientSize = New System.Drawing.Size(384, 262)
        Me.Controls.Add(Me.LblTitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblFalta)
        Me.Controls.Add(Me.LblMonedaPago)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblEquivale)
        Me.Controls.Add(Me.LblBanco)
        Me.Controls.Add(Me.TxtBanco)
        Me.Controls.Add(Me.LblRef)
        Me.Controls.Add(Me.TxtRef)
        Me.Controls.Add(Me.LblTitular)
        Me.Controls.Add(Me.TxtTitular)
        Me.Controls.Add(Me.BtnAceptar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TpayComun"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrar Pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblFalta As System.Windows.Forms.Label
    Friend WithEvents LblMonedaPago As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblEquivale As System.Windows.Forms.Label
    Friend WithEvents LblBanco As System.Windows.Forms.Label
    Friend WithEvents TxtBanco As System.Windows.Forms.TextBox
    Friend WithEvents LblRef As System.Windows.Forms.Label
    Friend WithEvents TxtRef As System.Windows.Forms.TextBox
    Friend WithEvents LblTitular As System.Windows.Forms.Label
    Friend WithEvents TxtTitular As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

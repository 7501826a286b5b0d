<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmiteRecibos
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbltiporecibo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblNroDoc = New System.Windows.Forms.Label()
        Me.lblPedidoInterno = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblFechaEmite = New System.Windows.Forms.Label()
        Me.LblHora = New System.Windows.Forms.Label()
        Me.LblEquipo = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblNClientes = New System.Windows.Forms.Label()
        Me.LblRifCliente = New System.Windows.Forms.Label()
        Me.LblIdCliente = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblconcepto = New System.Windows.Forms.Label()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblTotalRecibo = New System.Windows.Forms.Label()
        Me.LblMoneda = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 24)
        Me.Label1.Text = "RECIBO"
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'Lbltiporecibo
        '
        Me.Lbltiporecibo.Location = New System.Drawing.Point(140, 10)
        Me.Lbltiporecibo.Name = "Lbltiporecibo"
        Me.Lbltiporecibo.Size = New System.Drawing.Size(60, 20)
        Me.Lbltiporecibo.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(210, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.Text = "Nro."
        '
        'LblNroDoc
        '
        Me.LblNroDoc.Location = New System.Drawing.Point(252, 10)
        Me.LblNroDoc.Name = "LblNroDoc"
        Me.LblNroDoc.Size = New System.Drawing.Size(100, 20)
        Me.LblNroDoc.Text = ""
        '
        'lblPedidoInterno
        '
        Me.lblPedidoInterno.Location = New System.Drawing.Point(360, 10)
        Me.lblPedidoInterno.Name = "lblPedidoInterno"
        Me.lblPedidoInterno.Size = New System.Drawing.Size(80, 20)
        Me.lblPedidoInterno.Text = ""
        Me.lblPedidoInterno.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 18)
        Me.Label3.Text = "Fecha"
        '
        'LblFechaEmite
        '
        Me.LblFechaEmite.Location = New System.Drawing.Point(76, 40)
        Me.LblFechaEmite.Name = "LblFechaEmite"
        Me.LblFechaEmite.Size = New System.Drawing.Size(100, 18)
        Me.LblFechaEmite.Text = ""
        '
        'LblHora
        '
        Me.LblHora.Location = New System.Drawing.Point(180, 40)
        Me.LblHora.Name = "LblHora"
        Me.LblHora.Size = New System.Drawing.Size(80, 18)
        Me.LblHora.Text = ""
        '
        'LblEquipo
        '
        Me.LblEquipo.Location = New System.Drawing.Point(264, 40)
        Me.LblEquipo.Name = "LblEquipo"
        Me.LblEquipo.Size = New System.Drawing.Size(80, 18)
        Me.LblEquipo.Text = ""
        '
        'LblUsuario
        '
        Me.LblUsuario.Location = New System.Drawing.Point(348, 40)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(120, 18)
        Me.LblUsuario.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 18)
        Me.Label4.Text = "Cliente"
        '
        'LblNClientes
        '
        Me.LblNClientes.Location = New System.Drawing.Point(76, 64)
        Me.LblNClientes.Name = "LblNClientes"
        Me.LblNClientes.Size = New System.Drawing.Size(300, 18)
        Me.LblNClientes.Text = ""
        '
        'LblRifCliente
        '
        Me.LblRifCliente.Location = New System.Drawing.Point(380, 64)
        Me.LblRifCliente.Name = "LblRifCliente"
        Me.LblRifCliente.Size = New System.Drawing.Size(120, 18)
        Me.LblRifCliente.Text = ""
        '
        'LblIdCliente
        '
        Me.LblIdCliente.Location = New System.Drawing.Point(504, 64)
        Me.LblIdCliente.Name = "LblIdCliente"
        Me.LblIdCliente.Size = New System.Drawing.Size(50, 18)
        Me.LblIdCliente.Text = "0"
        Me.LblIdCliente.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 18)
        Me.Label5.Text = "Concepto"
        '
        'lblconcepto
        '
        Me.lblconcepto.Location = New System.Drawing.Point(76, 88)
        Me.lblconcepto.Name = "lblconcepto"
        Me.lblconcepto.Size = New System.Drawing.Size(480, 36)
        Me.lblconcepto.Text = ""
        '
        'DbPagos
        '
        Me.DbPagos.Location = New System.Drawing.Point(12, 130)
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.Size = New System.Drawing.Size(544, 150)
        Me.DbPagos.TabIndex = 16
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(250, 292)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.Text = "Total"
        '
        'LblTotalRecibo
        '
        Me.LblTotalRecibo.Location = New System.Drawing.Point(312, 290)
        Me.LblTotalRecibo.Name = "LblTotalRecibo"
        Me.LblTotalRecibo.Size = New System.Drawing.Size(130, 22)
        Me.LblTotalRecibo.Text = "0"
        Me.LblTotalRecibo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotalRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMoneda
        '
        Me.LblMoneda.Location = New System.Drawing.Point(448, 292)
        Me.LblMoneda.Name = "LblMoneda"
        Me.LblMoneda.Size = New System.Drawing.Size(60, 20)
        Me.LblMoneda.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(250, 318)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.Text = "Tasa"
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.Location = New System.Drawing.Point(312, 316)
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.Size = New System.Drawing.Size(130, 22)
        Me.LblTasaCambio.Text = "0"
        Me.LblTasaCambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(370, 350)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(90, 28)
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.TabIndex = 22
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(466, 350)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(90, 28)
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.TabIndex = 23
        Me.BtnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'EmiteRecibos
        '
        Me.CancelButton = Me.BtnCerrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(568, 390)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbltiporecibo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblNroDoc)
        Me.Controls.Add(Me.lblPedidoInterno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblFechaEmite)
        Me.Controls.Add(Me.LblHora)
        Me.Controls.Add(Me.LblEquipo)
        Me.Controls.Add(Me.LblUsuario)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblNClientes)
        Me.Controls.Add(Me.LblRifCliente)
        Me.Controls.Add(Me.LblIdCliente)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblconcepto)
        Me.Controls.Add(Me.DbPagos)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTotalRecibo)
        Me.Controls.Add(Me.LblMoneda)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblTasaCambio)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmiteRecibos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recibo"
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbltiporecibo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblNroDoc As System.Windows.Forms.Label
    Friend WithEvents lblPedidoInterno As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFechaEmite As System.Windows.Forms.Label
    Friend WithEvents LblHora As System.Windows.Forms.Label
    Friend WithEvents LblEquipo As System.Windows.Forms.Label
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblNClientes As System.Windows.Forms.Label
    Friend WithEvents LblRifCliente As System.Windows.Forms.Label
    Friend WithEvents LblIdCliente As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblconcepto As System.Windows.Forms.Label
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblTotalRecibo As System.Windows.Forms.Label
    Friend WithEvents LblMoneda As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblTasaCambio As System.Windows.Forms.Label
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

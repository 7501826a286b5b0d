<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoCtrlNew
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
        Me.LblTipo = New System.Windows.Forms.Label()
        Me.LblAmbito = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblNrodoc = New System.Windows.Forms.Label()
        Me.LblTipoDoc = New System.Windows.Forms.Label()
        Me.LblFechaInicio = New System.Windows.Forms.Label()
        Me.Lbl1 = New System.Windows.Forms.Label()
        Me.LblDeudaInicial = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblPagosPrevios = New System.Windows.Forms.Label()
        Me.Lbl2 = New System.Windows.Forms.Label()
        Me.LblFinal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblTotSaldoAFavor = New System.Windows.Forms.Label()
        Me.lblafavorA = New System.Windows.Forms.Label()
        Me.lblafavorB = New System.Windows.Forms.Label()
        Me.lblafavorC = New System.Windows.Forms.Label()
        Me.LblCedulaNro = New System.Windows.Forms.Label()
        Me.lbllocalid = New System.Windows.Forms.Label()
        Me.lblcodigoclass = New System.Windows.Forms.Label()
        Me.LblCondicionarMonedas = New System.Windows.Forms.Label()
        Me.LblEntraoSale = New System.Windows.Forms.Label()
        Me.LblRegistarenMOneda = New System.Windows.Forms.Label()
        Me.LblNewParametrosX = New System.Windows.Forms.Label()
        Me.LblPedidoE = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblTasaCambio = New System.Windows.Forms.Label()
        Me.LblOperador = New System.Windows.Forms.Label()
        Me.LblEstation = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbMedio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMonto = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtRef = New System.Windows.Forms.TextBox()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.DbPagos = New System.Windows.Forms.DataGridView()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblTotalPagado = New System.Windows.Forms.Label()
        Me.BtnProcesar = New System.Windows.Forms.Button()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTipo
        '
        Me.LblTipo.Location = New System.Drawing.Point(12, 8)
        Me.LblTipo.Name = "LblTipo"
        Me.LblTipo.Size = New System.Drawing.Size(560, 24)
        Me.LblTipo.Text = ""
        Me.LblTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'LblAmbito
        '
        Me.LblAmbito.Location = New System.Drawing.Point(12, 34)
        Me.LblAmbito.Name = "LblAmbito"
        Me.LblAmbito.Size = New System.Drawing.Size(180, 18)
        Me.LblAmbito.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "Documento"
        '
        'LblNrodoc
        '
        Me.LblNrodoc.Location = New System.Drawing.Point(272, 34)
        Me.LblNrodoc.Name = "LblNrodoc"
        Me.LblNrodoc.Size = New System.Drawing.Size(100, 18)
        Me.LblNrodoc.Text = ""
        '
        'LblTipoDoc
        '
        Me.LblTipoDoc.Location = New System.Drawing.Point(380, 34)
        Me.LblTipoDoc.Name = "LblTipoDoc"
        Me.LblTipoDoc.Size = New System.Drawing.Size(50, 18)
        Me.LblTipoDoc.Text = ""
        '
        'LblFechaInicio
        '
        Me.LblFechaInicio.Location = New System.Drawing.Point(440, 34)
        Me.LblFechaInicio.Name = "LblFechaInicio"
        Me.LblFechaInicio.Size = New System.Drawing.Size(130, 18)
        Me.LblFechaInicio.Text = ""
        '
        'Lbl1
        '
        Me.Lbl1.Location = New System.Drawing.Point(12, 60)
        Me.Lbl1.Name = "Lbl1"
        Me.Lbl1.Size = New System.Drawing.Size(130, 20)
        Me.Lbl1.Text = "Total Deuda"
        '
        'LblDeudaInicial
        '
        Me.LblDeudaInicial.Location = New System.Drawing.Point(146, 58)
        Me.LblDeudaInicial.Name = "LblDeudaInicial"
        Me.LblDeudaInicial.Size = New System.Drawing.Size(130, 22)
        Me.LblDeudaInicial.Text = "0"
        Me.LblDeudaInicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDeudaInicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(290, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 20)
        Me.Label4.Text = "Pagos Previos"
        '
        'LblPagosPrevios
        '
        Me.LblPagosPrevios.Location = New System.Drawing.Point(424, 58)
        Me.LblPagosPrevios.Name = "LblPagosPrevios"
        Me.LblPagosPrevios.Size = New System.Drawing.Size(130, 22)
        Me.LblPagosPrevios.Text = "0"
        Me.LblPagosPrevios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPagosPrevios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl2
        '
        Me.Lbl2.Location = New System.Drawing.Point(12, 86)
        Me.Lbl2.Name = "Lbl2"
        Me.Lbl2.Size = New System.Drawing.Size(130, 20)
        Me.Lbl2.Text = "Total Ingreso"
        '
        'LblFinal
        '
        Me.LblFinal.Location = New System.Drawing.Point(146, 84)
        Me.LblFinal.Name = "LblFinal"
        Me.LblFinal.Size = New System.Drawing.Size(130, 22)
        Me.LblFinal.Text = "0"
        Me.LblFinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(290, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.Text = "Saldo a Favor"
        '
        'LblTotSaldoAFavor
        '
        Me.LblTotSaldoAFavor.Location = New System.Drawing.Point(424, 84)
        Me.LblTotSaldoAFavor.Name = "LblTotSaldoAFavor"
        Me.LblTotSaldoAFavor.Size = New System.Drawing.Size(130, 22)
        Me.LblTotSaldoAFavor.Text = "0"
        Me.LblTotSaldoAFavor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotSaldoAFavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavorA
        '
        Me.lblafavorA.Location = New System.Drawing.Point(12, 112)
        Me.lblafavorA.Name = "lblafavorA"
        Me.lblafavorA.Size = New System.Drawing.Size(100, 18)
        Me.lblafavorA.Text = "0"
        Me.lblafavorA.Visible = False
        '
        'lblafavorB
        '
        Me.lblafavorB.Location = New System.Drawing.Point(118, 112)
        Me.lblafavorB.Name = "lblafavorB"
        Me.lblafavorB.Size = New System.Drawing.Size(100, 18)
        Me.lblafavorB.Text = "0"
        Me.lblafavorB.Visible = False
        '
        'lblafavorC
        '
        Me.lblafavorC.Location = New System.Drawing.Point(224, 112)
        Me.lblafavorC.Name = "lblafavorC"
        Me.lblafavorC.Size = New System.Drawing.Size(100, 18)
        Me.lblafavorC.Text = "0"
        Me.lblafavorC.Visible = False
        '
        'LblCedulaNro
        '
        Me.LblCedulaNro.Location = New System.Drawing.Point(330, 112)
        Me.LblCedulaNro.Name = "LblCedulaNro"
        Me.LblCedulaNro.Size = New System.Drawing.Size(120, 18)
        Me.LblCedulaNro.Text = ""
        '
        'lbllocalid
        '
        Me.lbllocalid.Location = New System.Drawing.Point(456, 112)
        Me.lbllocalid.Name = "lbllocalid"
        Me.lbllocalid.Size = New System.Drawing.Size(60, 18)
        Me.lbllocalid.Text = "0"
        Me.lbllocalid.Visible = False
        '
        'lblcodigoclass
        '
        Me.lblcodigoclass.Location = New System.Drawing.Point(12, 130)
        Me.lblcodigoclass.Name = "lblcodigoclass"
        Me.lblcodigoclass.Size = New System.Drawing.Size(60, 18)
        Me.lblcodigoclass.Text = ""
        Me.lblcodigoclass.Visible = False
        '
        'LblCondicionarMonedas
        '
        Me.LblCondicionarMonedas.Location = New System.Drawing.Point(80, 130)
        Me.LblCondicionarMonedas.Name = "LblCondicionarMonedas"
        Me.LblCondicionarMonedas.Size = New System.Drawing.Size(30, 18)
        Me.LblCondicionarMonedas.Text = "0"
        Me.LblCondicionarMonedas.Visible = False
        '
        'LblEntraoSale
        '
        Me.LblEntraoSale.Location = New System.Drawing.Point(116, 130)
        Me.LblEntraoSale.Name = "LblEntraoSale"
        Me.LblEntraoSale.Size = New System.Drawing.Size(30, 18)
        Me.LblEntraoSale.Text = "0"
        Me.LblEntraoSale.Visible = False
        '
        'LblRegistarenMOneda
        '
        Me.LblRegistarenMOneda.Location = New System.Drawing.Point(152, 130)
        Me.LblRegistarenMOneda.Name = "LblRegistarenMOneda"
        Me.LblRegistarenMOneda.Size = New System.Drawing.Size(30, 18)
        Me.LblRegistarenMOneda.Text = "0"
        Me.LblRegistarenMOneda.Visible = False
        '
        'LblNewParametrosX
        '
        Me.LblNewParametrosX.Location = New System.Drawing.Point(188, 130)
        Me.LblNewParametrosX.Name = "LblNewParametrosX"
        Me.LblNewParametrosX.Size = New System.Drawing.Size(30, 18)
        Me.LblNewParametrosX.Text = ""
        Me.LblNewParametrosX.Visible = False
        '
        'LblPedidoE
        '
        Me.LblPedidoE.Location = New System.Drawing.Point(224, 130)
        Me.LblPedidoE.Name = "LblPedidoE"
        Me.LblPedidoE.Size = New System.Drawing.Size(60, 18)
        Me.LblPedidoE.Text = "0"
        Me.LblPedidoE.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(290, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 18)
        Me.Label6.Text = "Tasa"
        '
        'LblTasaCambio
        '
        Me.LblTasaCambio.Location = New System.Drawing.Point(334, 130)
        Me.LblTasaCambio.Name = "LblTasaCambio"
        Me.LblTasaCambio.Size = New System.Drawing.Size(90, 18)
        Me.LblTasaCambio.Text = "0"
        '
        'LblOperador
        '
        Me.LblOperador.Location = New System.Drawing.Point(430, 130)
        Me.LblOperador.Name = "LblOperador"
        Me.LblOperador.Size = New System.Drawing.Size(70, 18)
        Me.LblOperador.Text = ""
        '
        'LblEstation
        '
        Me.LblEstation.Location = New System.Drawing.Point(504, 130)
        Me.LblEstation.Name = "LblEstation"
        Me.LblEstation.Size = New System.Drawing.Size(70, 18)
        Me.LblEstation.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 18)
        Me.Label7.Text = "Medio de pago"
        '
        'CmbMedio
        '
        Me.CmbMedio.Location = New System.Drawing.Point(12, 176)
        Me.CmbMedio.Name = "CmbMedio"
        Me.CmbMedio.Size = New System.Drawing.Size(140, 21)
        Me.CmbMedio.Text = ""
        Me.CmbMedio.TabIndex = 30
        Me.CmbMedio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(158, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 18)
        Me.Label8.Text = "Moneda"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Location = New System.Drawing.Point(158, 176)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(80, 21)
        Me.CmbMoneda.Text = ""
        Me.CmbMoneda.TabIndex = 32
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(244, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 18)
        Me.Label9.Text = "Monto"
        '
        'TxtMonto
        '
        Me.TxtMonto.Location = New System.Drawing.Point(244, 176)
        Me.TxtMonto.Name = "TxtMonto"
        Me.TxtMonto.Size = New System.Drawing.Size(100, 20)
        Me.TxtMonto.Text = ""
        Me.TxtMonto.TabIndex = 34
        Me.TxtMonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(350, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 18)
        Me.Label10.Text = "Referencia"
        '
        'TxtRef
        '
        Me.TxtRef.Location = New System.Drawing.Point(350, 176)
        Me.TxtRef.Name = "TxtRef"
        Me.TxtRef.Size = New System.Drawing.Size(120, 20)
        Me.TxtRef.Text = ""
        Me.TxtRef.TabIndex = 36
        Me.TxtRef.MaxLength = 20
        '
        'BtnAgregar
        '
        Me.BtnAgregar.Location = New System.Drawing.Point(476, 174)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(96, 25)
        Me.BtnAgregar.Text = "&Agregar"
        Me.BtnAgregar.TabIndex = 37
        '
        'DbPagos
        '
        Me.DbPagos.Location = New System.Drawing.Point(12, 206)
        Me.DbPagos.Name = "DbPagos"
        Me.DbPagos.Size = New System.Drawing.Size(560, 150)
        Me.DbPagos.TabIndex = 38
        Me.DbPagos.AllowUserToAddRows = False
        Me.DbPagos.AllowUserToDeleteRows = False
        Me.DbPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbPagos.MultiSelect = False
        Me.DbPagos.ReadOnly = True
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(12, 362)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(90, 28)
        Me.BtnQuitar.Text = "&Quitar"
        Me.BtnQuitar.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(290, 366)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 20)
        Me.Label11.Text = "Total registrado"
        '
        'LblTotalPagado
        '
        Me.LblTotalPagado.Location = New System.Drawing.Point(424, 364)
        Me.LblTotalPagado.Name = "LblTotalPagado"
        Me.LblTotalPagado.Size = New System.Drawing.Size(148, 22)
        Me.LblTotalPagado.Text = "0"
        Me.LblTotalPagado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotalPagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnProcesar
        '
        Me.BtnProcesar.Location = New System.Drawing.Point(386, 398)
        Me.BtnProcesar.Name = "BtnProcesar"
        Me.BtnProcesar.Size = New System.Drawing.Size(90, 30)
        Me.BtnProcesar.Text = "&Procesar"
        Me.BtnProcesar.TabIndex = 42
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(482, 398)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(90, 30)
        Me.BtnCancelar.Text = "&Cancelar"
        Me.BtnCancelar.TabIndex = 43
        Me.BtnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'PagoCtrlNew
        '
        Me.CancelButton = Me.BtnCancelar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 440)
        Me.Controls.Add(Me.LblTipo)
        Me.Controls.Add(Me.LblAmbito)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblNrodoc)
        Me.Controls.Add(Me.LblTipoDoc)
        Me.Controls.Add(Me.LblFechaInicio)
        Me.Controls.Add(Me.Lbl1)
        Me.Controls.Add(Me.LblDeudaInicial)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblPagosPrevios)
        Me.Controls.Add(Me.Lbl2)
        Me.Controls.Add(Me.LblFinal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblTotSaldoAFavor)
        Me.Controls.Add(Me.lblafavorA)
        Me.Controls.Add(Me.lblafavorB)
        Me.Controls.Add(Me.lblafavorC)
        Me.Controls.Add(Me.LblCedulaNro)
        Me.Controls.Add(Me.lbllocalid)
        Me.Controls.Add(Me.lblcodigoclass)
        Me.Controls.Add(Me.LblCondicionarMonedas)
        Me.Controls.Add(Me.LblEntraoSale)
        Me.Controls.Add(Me.LblRegistarenMOneda)
        Me.Controls.Add(Me.LblNewParametrosX)
        Me.Controls.Add(Me.LblPedidoE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTasaCambio)
        Me.Controls.Add(Me.LblOperador)
        Me.Controls.Add(Me.LblEstation)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmbMedio)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtMonto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtRef)
        Me.Controls.Add(Me.BtnAgregar)
        Me.Controls.Add(Me.DbPagos)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblTotalPagado)
        Me.Controls.Add(Me.BtnProcesar)
        Me.Controls.Add(Me.BtnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PagoCtrlNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control de Pagos"
        CType(Me.DbPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTipo As System.Windows.Forms.Label
    Friend WithEvents LblAmbito As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblNrodoc As System.Windows.Forms.Label
    Friend WithEvents LblTipoDoc As System.Windows.Forms.Label
    Friend WithEvents LblFechaInicio As System.Windows.Forms.Label
    Friend WithEvents Lbl1 As System.Windows.Forms.Label
    Friend WithEvents LblDeudaInicial As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblPagosPrevios As System.Windows.Forms.Label
    Friend WithEvents Lbl2 As System.Windows.Forms.Label
    Friend WithEvents LblFinal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblTotSaldoAFavor As System.Windows.Forms.Label
    Friend WithEvents lblafavorA As System.Windows.Forms.Label
    Friend WithEvents lblafavorB As System.Windows.Forms.Label
    Friend WithEvents lblafavorC As System.Windows.Forms.Label
    Friend WithEvents LblCedulaNro As System.Windows.Forms.Label
    Friend WithEvents lbllocalid As System.Windows.Forms.Label
    Friend WithEvents lblcodigoclass As System.Windows.Forms.Label
    Friend WithEvents LblCondicionarMonedas As System.Windows.Forms.Label
    Friend WithEvents LblEntraoSale As System.Windows.Forms.Label
    Friend WithEvents LblRegistarenMOneda As System.Windows.Forms.Label
    Friend WithEvents LblNewParametrosX As System.Windows.Forms.Label
    Friend WithEvents LblPedidoE As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblTasaCambio As System.Windows.Forms.Label
    Friend WithEvents LblOperador As System.Windows.Forms.Label
    Friend WithEvents LblEstation As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbMedio As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMonto As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtRef As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents DbPagos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblTotalPagado As System.Windows.Forms.Label
    Friend WithEvents BtnProcesar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
End Class

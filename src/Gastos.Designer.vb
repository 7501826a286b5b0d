<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Gastos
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
        Me.DtDesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtHasta = New System.Windows.Forms.DateTimePicker()
        Me.BtnListar = New System.Windows.Forms.Button()
        Me.DbGastos = New System.Windows.Forms.DataGridView()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.TxtProveedor = New System.Windows.Forms.TextBox()
        Me.LblIdProv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbTipoDoc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNumero = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DtVence = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtConcepto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtBase = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbImpuesto = New System.Windows.Forms.ComboBox()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbDeuda = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtTasa = New System.Windows.Forms.TextBox()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbGastos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 18)
        Me.Label1.Text = "Desde"
        '
        'DtDesde
        '
        Me.DtDesde.Location = New System.Drawing.Point(60, 9)
        Me.DtDesde.Name = "DtDesde"
        Me.DtDesde.Size = New System.Drawing.Size(105, 20)
        Me.DtDesde.TabIndex = 0
        Me.DtDesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(175, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 18)
        Me.Label2.Text = "Hasta"
        '
        'DtHasta
        '
        Me.DtHasta.Location = New System.Drawing.Point(218, 9)
        Me.DtHasta.Name = "DtHasta"
        Me.DtHasta.Size = New System.Drawing.Size(105, 20)
        Me.DtHasta.TabIndex = 1
        Me.DtHasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'BtnListar
        '
        Me.BtnListar.Location = New System.Drawing.Point(335, 7)
        Me.BtnListar.Name = "BtnListar"
        Me.BtnListar.Size = New System.Drawing.Size(80, 24)
        Me.BtnListar.TabIndex = 2
        Me.BtnListar.Text = "&Listar"
        '
        'DbGastos
        '
        Me.DbGastos.Location = New System.Drawing.Point(12, 38)
        Me.DbGastos.Name = "DbGastos"
        Me.DbGastos.Size = New System.Drawing.Size(876, 300)
        Me.DbGastos.TabIndex = 3
        Me.DbGastos.AllowUserToAddRows = False
        Me.DbGastos.AllowUserToDeleteRows = False
        Me.DbGastos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbGastos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbGastos.MultiSelect = False
        Me.DbGastos.ReadOnly = True
        Me.DbGastos.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotales
        '
        Me.LblTotales.Location = New System.Drawing.Point(300, 342)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(588, 18)
        Me.LblTotales.Text = ""
        Me.LblTotales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotales.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 372)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 18)
        Me.Label3.Text = "RIF Proveedor"
        Me.Label3.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtRif
        '
        Me.TxtRif.Location = New System.Drawing.Point(100, 369)
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.Size = New System.Drawing.Size(120, 20)
        Me.TxtRif.TabIndex = 4
        Me.TxtRif.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtProveedor
        '
        Me.TxtProveedor.Location = New System.Drawing.Point(226, 369)
        Me.TxtProveedor.Name = "TxtProveedor"
        Me.TxtProveedor.Size = New System.Drawing.Size(300, 20)
        Me.TxtProveedor.TabIndex = 5
        Me.TxtProveedor.ReadOnly = True
        Me.TxtProveedor.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'LblIdProv
        '
        Me.LblIdProv.Location = New System.Drawing.Point(530, 372)
        Me.LblIdProv.Name = "LblIdProv"
        Me.LblIdProv.Size = New System.Drawing.Size(40, 18)
        Me.LblIdProv.Text = "0"
        Me.LblIdProv.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.LblIdProv.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(580, 372)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 18)
        Me.Label4.Text = "Documento"
        Me.Label4.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'CmbTipoDoc
        '
        Me.CmbTipoDoc.Location = New System.Drawing.Point(648, 369)
        Me.CmbTipoDoc.Name = "CmbTipoDoc"
        Me.CmbTipoDoc.Size = New System.Drawing.Size(140, 21)
        Me.CmbTipoDoc.TabIndex = 6
        Me.CmbTipoDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoDoc.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 18)
        Me.Label5.Text = "Número"
        Me.Label5.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtNumero
        '
        Me.TxtNumero.Location = New System.Drawing.Point(100, 397)
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.Size = New System.Drawing.Size(120, 20)
        Me.TxtNumero.TabIndex = 7
        Me.TxtNumero.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.TxtNumero.MaxLength = 30
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(230, 400)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.Text = "Emisión"
        Me.Label6.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'DtFecha
        '
        Me.DtFecha.Location = New System.Drawing.Point(282, 397)
        Me.DtFecha.Name = "DtFecha"
        Me.DtFecha.Size = New System.Drawing.Size(105, 20)
        Me.DtFecha.TabIndex = 8
        Me.DtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtFecha.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(395, 400)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 18)
        Me.Label7.Text = "Vence"
        Me.Label7.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'DtVence
        '
        Me.DtVence.Location = New System.Drawing.Point(438, 397)
        Me.DtVence.Name = "DtVence"
        Me.DtVence.Size = New System.Drawing.Size(105, 20)
        Me.DtVence.TabIndex = 9
        Me.DtVence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtVence.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 18)
        Me.Label8.Text = "Concepto"
        Me.Label8.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtConcepto
        '
        Me.TxtConcepto.Location = New System.Drawing.Point(100, 425)
        Me.TxtConcepto.Name = "TxtConcepto"
        Me.TxtConcepto.Size = New System.Drawing.Size(688, 20)
        Me.TxtConcepto.TabIndex = 10
        Me.TxtConcepto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.TxtConcepto.MaxLength = 150
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 456)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 18)
        Me.Label9.Text = "Base"
        Me.Label9.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtBase
        '
        Me.TxtBase.Location = New System.Drawing.Point(100, 453)
        Me.TxtBase.Name = "TxtBase"
        Me.TxtBase.Size = New System.Drawing.Size(100, 20)
        Me.TxtBase.TabIndex = 11
        Me.TxtBase.Text = "0"
        Me.TxtBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtBase.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(210, 456)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 18)
        Me.Label10.Text = "Impuesto"
        Me.Label10.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'CmbImpuesto
        '
        Me.CmbImpuesto.Location = New System.Drawing.Point(272, 453)
        Me.CmbImpuesto.Name = "CmbImpuesto"
        Me.CmbImpuesto.Size = New System.Drawing.Size(110, 21)
        Me.CmbImpuesto.TabIndex = 12
        Me.CmbImpuesto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbImpuesto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(390, 456)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(250, 18)
        Me.LblTotal.Text = ""
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 484)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 18)
        Me.Label11.Text = "Deuda"
        Me.Label11.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'CmbDeuda
        '
        Me.CmbDeuda.Location = New System.Drawing.Point(100, 481)
        Me.CmbDeuda.Name = "CmbDeuda"
        Me.CmbDeuda.Size = New System.Drawing.Size(230, 21)
        Me.CmbDeuda.TabIndex = 13
        Me.CmbDeuda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDeuda.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(340, 484)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 18)
        Me.Label12.Text = "Tasa de cambio"
        Me.Label12.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'TxtTasa
        '
        Me.TxtTasa.Location = New System.Drawing.Point(432, 481)
        Me.TxtTasa.Name = "TxtTasa"
        Me.TxtTasa.Size = New System.Drawing.Size(90, 20)
        Me.TxtTasa.TabIndex = 14
        Me.TxtTasa.Text = "0"
        Me.TxtTasa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTasa.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 560)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(85, 28)
        Me.BtnNuevo.TabIndex = 15
        Me.BtnNuevo.Text = "&Nuevo"
        Me.BtnNuevo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(101, 560)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(85, 28)
        Me.BtnGuardar.TabIndex = 16
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(190, 560)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(85, 28)
        Me.BtnEliminar.TabIndex = 17
        Me.BtnEliminar.Text = "E&liminar"
        Me.BtnEliminar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(279, 560)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(85, 28)
        Me.BtnImprimir.TabIndex = 18
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(368, 560)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Size = New System.Drawing.Size(85, 28)
        Me.BtnExportar.TabIndex = 19
        Me.BtnExportar.Text = "&Exportar"
        Me.BtnExportar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(457, 560)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(85, 28)
        Me.BtnCerrar.TabIndex = 20
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Gastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtDesde)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtHasta)
        Me.Controls.Add(Me.BtnListar)
        Me.Controls.Add(Me.DbGastos)
        Me.Controls.Add(Me.LblTotales)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtRif)
        Me.Controls.Add(Me.TxtProveedor)
        Me.Controls.Add(Me.LblIdProv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbTipoDoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtNumero)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DtFecha)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DtVence)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtConcepto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtBase)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbImpuesto)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CmbDeuda)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtTasa)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnExportar)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Gastos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compras de Gastos y Servicios"
        CType(Me.DbGastos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnListar As System.Windows.Forms.Button
    Friend WithEvents DbGastos As System.Windows.Forms.DataGridView
    Friend WithEvents LblTotales As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRif As System.Windows.Forms.TextBox
    Friend WithEvents TxtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents LblIdProv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoDoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DtVence As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtBase As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbImpuesto As System.Windows.Forms.ComboBox
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbDeuda As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtTasa As System.Windows.Forms.TextBox
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

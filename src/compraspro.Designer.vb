<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class compraspro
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
        Me.LblControl = New System.Windows.Forms.Label()
        Me.LblEstado = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnrordene = New System.Windows.Forms.TextBox()
        Me.BtnOrden = New System.Windows.Forms.Button()
        Me.BtnRecepcion = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.TxtProveedor = New System.Windows.Forms.TextBox()
        Me.LblIdProv = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbTipoDoc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNumero = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNroControl = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DtFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DtVence = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbDeuda = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtTasa = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.LblProducto = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.CmbUbica = New System.Windows.Forms.ComboBox()
        Me.BtnAgregarLinea = New System.Windows.Forms.Button()
        Me.DbCompra = New System.Windows.Forms.DataGridView()
        Me.LblSubTotal = New System.Windows.Forms.Label()
        Me.LblImpuesto = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnAbrir = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnAplicar = New System.Windows.Forms.Button()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 18)
        Me.Label1.Text = "Control Nº"
        '
        'LblControl
        '
        Me.LblControl.Location = New System.Drawing.Point(80, 12)
        Me.LblControl.Name = "LblControl"
        Me.LblControl.Size = New System.Drawing.Size(70, 18)
        Me.LblControl.Text = "0"
        Me.LblControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'LblEstado
        '
        Me.LblEstado.Location = New System.Drawing.Point(155, 12)
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Size = New System.Drawing.Size(150, 18)
        Me.LblEstado.Text = ""
        Me.LblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(320, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Orden / Recepción Nº"
        '
        'txtnrordene
        '
        Me.txtnrordene.Location = New System.Drawing.Point(444, 9)
        Me.txtnrordene.Name = "txtnrordene"
        Me.txtnrordene.Size = New System.Drawing.Size(70, 20)
        Me.txtnrordene.TabIndex = 0
        Me.txtnrordene.Text = ""
        Me.txtnrordene.ReadOnly = True
        '
        'BtnOrden
        '
        Me.BtnOrden.Location = New System.Drawing.Point(520, 7)
        Me.BtnOrden.Name = "BtnOrden"
        Me.BtnOrden.Size = New System.Drawing.Size(100, 24)
        Me.BtnOrden.TabIndex = 1
        Me.BtnOrden.Text = "Desde &Orden"
        '
        'BtnRecepcion
        '
        Me.BtnRecepcion.Location = New System.Drawing.Point(624, 7)
        Me.BtnRecepcion.Name = "BtnRecepcion"
        Me.BtnRecepcion.Size = New System.Drawing.Size(110, 24)
        Me.BtnRecepcion.TabIndex = 2
        Me.BtnRecepcion.Text = "Desde &Recepción"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 18)
        Me.Label3.Text = "RIF Proveedor"
        '
        'TxtRif
        '
        Me.TxtRif.Location = New System.Drawing.Point(96, 39)
        Me.TxtRif.Name = "TxtRif"
        Me.TxtRif.Size = New System.Drawing.Size(120, 20)
        Me.TxtRif.TabIndex = 3
        '
        'TxtProveedor
        '
        Me.TxtProveedor.Location = New System.Drawing.Point(222, 39)
        Me.TxtProveedor.Name = "TxtProveedor"
        Me.TxtProveedor.Size = New System.Drawing.Size(300, 20)
        Me.TxtProveedor.TabIndex = 4
        Me.TxtProveedor.ReadOnly = True
        '
        'LblIdProv
        '
        Me.LblIdProv.Location = New System.Drawing.Point(530, 42)
        Me.LblIdProv.Name = "LblIdProv"
        Me.LblIdProv.Size = New System.Drawing.Size(40, 18)
        Me.LblIdProv.Text = "0"
        Me.LblIdProv.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(580, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 18)
        Me.Label4.Text = "Documento"
        '
        'CmbTipoDoc
        '
        Me.CmbTipoDoc.Location = New System.Drawing.Point(648, 39)
        Me.CmbTipoDoc.Name = "CmbTipoDoc"
        Me.CmbTipoDoc.Size = New System.Drawing.Size(140, 21)
        Me.CmbTipoDoc.TabIndex = 5
        Me.CmbTipoDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.Text = "Número"
        '
        'TxtNumero
        '
        Me.TxtNumero.Location = New System.Drawing.Point(96, 67)
        Me.TxtNumero.Name = "TxtNumero"
        Me.TxtNumero.Size = New System.Drawing.Size(120, 20)
        Me.TxtNumero.TabIndex = 6
        Me.TxtNumero.MaxLength = 30
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(222, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 18)
        Me.Label6.Text = "Nº Control"
        '
        'TxtNroControl
        '
        Me.TxtNroControl.Location = New System.Drawing.Point(290, 67)
        Me.TxtNroControl.Name = "TxtNroControl"
        Me.TxtNroControl.Size = New System.Drawing.Size(110, 20)
        Me.TxtNroControl.TabIndex = 7
        Me.TxtNroControl.MaxLength = 30
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(410, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 18)
        Me.Label7.Text = "Emisión"
        '
        'DtFecha
        '
        Me.DtFecha.Location = New System.Drawing.Point(462, 67)
        Me.DtFecha.Name = "DtFecha"
        Me.DtFecha.Size = New System.Drawing.Size(105, 20)
        Me.DtFecha.TabIndex = 8
        Me.DtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(575, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 18)
        Me.Label8.Text = "Vence"
        '
        'DtVence
        '
        Me.DtVence.Location = New System.Drawing.Point(618, 67)
        Me.DtVence.Name = "DtVence"
        Me.DtVence.Size = New System.Drawing.Size(105, 20)
        Me.DtVence.TabIndex = 9
        Me.DtVence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 18)
        Me.Label9.Text = "Deuda"
        '
        'CmbDeuda
        '
        Me.CmbDeuda.Location = New System.Drawing.Point(96, 95)
        Me.CmbDeuda.Name = "CmbDeuda"
        Me.CmbDeuda.Size = New System.Drawing.Size(230, 21)
        Me.CmbDeuda.TabIndex = 10
        Me.CmbDeuda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(340, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 18)
        Me.Label10.Text = "Tasa de cambio"
        '
        'TxtTasa
        '
        Me.TxtTasa.Location = New System.Drawing.Point(432, 95)
        Me.TxtTasa.Name = "TxtTasa"
        Me.TxtTasa.Size = New System.Drawing.Size(90, 20)
        Me.TxtTasa.TabIndex = 11
        Me.TxtTasa.Text = "0"
        Me.TxtTasa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 18)
        Me.Label11.Text = "Código"
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(66, 129)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(120, 20)
        Me.txtsearch.TabIndex = 12
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(190, 127)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(30, 24)
        Me.BtnBuscar.TabIndex = 13
        Me.BtnBuscar.Text = "..."
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(226, 132)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(260, 18)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(490, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 18)
        Me.Label12.Text = "Cantidad"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(548, 129)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(70, 20)
        Me.txtcant.TabIndex = 14
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(622, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 18)
        Me.Label13.Text = "Costo"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(664, 129)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(85, 20)
        Me.txtcosto.TabIndex = 15
        Me.txtcosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmbUbica
        '
        Me.CmbUbica.Location = New System.Drawing.Point(755, 129)
        Me.CmbUbica.Name = "CmbUbica"
        Me.CmbUbica.Size = New System.Drawing.Size(110, 21)
        Me.CmbUbica.TabIndex = 16
        Me.CmbUbica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BtnAgregarLinea
        '
        Me.BtnAgregarLinea.Location = New System.Drawing.Point(870, 127)
        Me.BtnAgregarLinea.Name = "BtnAgregarLinea"
        Me.BtnAgregarLinea.Size = New System.Drawing.Size(78, 24)
        Me.BtnAgregarLinea.TabIndex = 17
        Me.BtnAgregarLinea.Text = "&Agregar"
        '
        'DbCompra
        '
        Me.DbCompra.Location = New System.Drawing.Point(12, 160)
        Me.DbCompra.Name = "DbCompra"
        Me.DbCompra.Size = New System.Drawing.Size(936, 340)
        Me.DbCompra.TabIndex = 18
        Me.DbCompra.AllowUserToAddRows = False
        Me.DbCompra.AllowUserToDeleteRows = False
        Me.DbCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbCompra.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbCompra.MultiSelect = False
        Me.DbCompra.ReadOnly = True
        Me.DbCompra.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblSubTotal
        '
        Me.LblSubTotal.Location = New System.Drawing.Point(640, 506)
        Me.LblSubTotal.Name = "LblSubTotal"
        Me.LblSubTotal.Size = New System.Drawing.Size(308, 18)
        Me.LblSubTotal.Text = "0"
        Me.LblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSubTotal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblImpuesto
        '
        Me.LblImpuesto.Location = New System.Drawing.Point(640, 524)
        Me.LblImpuesto.Name = "LblImpuesto"
        Me.LblImpuesto.Size = New System.Drawing.Size(308, 18)
        Me.LblImpuesto.Text = "0"
        Me.LblImpuesto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblImpuesto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(640, 542)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(308, 18)
        Me.LblTotal.Text = "0"
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 562)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(80, 28)
        Me.BtnNuevo.TabIndex = 19
        Me.BtnNuevo.Text = "&Nueva"
        Me.BtnNuevo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAbrir
        '
        Me.BtnAbrir.Location = New System.Drawing.Point(96, 562)
        Me.BtnAbrir.Name = "BtnAbrir"
        Me.BtnAbrir.Size = New System.Drawing.Size(80, 28)
        Me.BtnAbrir.TabIndex = 20
        Me.BtnAbrir.Text = "A&brir"
        Me.BtnAbrir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(180, 562)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(80, 28)
        Me.BtnGuardar.TabIndex = 21
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAplicar
        '
        Me.BtnAplicar.Location = New System.Drawing.Point(264, 562)
        Me.BtnAplicar.Name = "BtnAplicar"
        Me.BtnAplicar.Size = New System.Drawing.Size(80, 28)
        Me.BtnAplicar.TabIndex = 22
        Me.BtnAplicar.Text = "A&plicar"
        Me.BtnAplicar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(348, 562)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(80, 28)
        Me.BtnQuitar.TabIndex = 23
        Me.BtnQuitar.Text = "&Quitar línea"
        Me.BtnQuitar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(432, 562)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(80, 28)
        Me.BtnImprimir.TabIndex = 24
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(516, 562)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(80, 28)
        Me.BtnCerrar.TabIndex = 25
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'compraspro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 600)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblControl)
        Me.Controls.Add(Me.LblEstado)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnrordene)
        Me.Controls.Add(Me.BtnOrden)
        Me.Controls.Add(Me.BtnRecepcion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtRif)
        Me.Controls.Add(Me.TxtProveedor)
        Me.Controls.Add(Me.LblIdProv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbTipoDoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtNumero)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtNroControl)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DtFecha)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DtVence)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CmbDeuda)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtTasa)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtcosto)
        Me.Controls.Add(Me.CmbUbica)
        Me.Controls.Add(Me.BtnAgregarLinea)
        Me.Controls.Add(Me.DbCompra)
        Me.Controls.Add(Me.LblSubTotal)
        Me.Controls.Add(Me.LblImpuesto)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnAbrir)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnAplicar)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "compraspro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compras de Productos"
        CType(Me.DbCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblControl As System.Windows.Forms.Label
    Friend WithEvents LblEstado As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnrordene As System.Windows.Forms.TextBox
    Friend WithEvents BtnOrden As System.Windows.Forms.Button
    Friend WithEvents BtnRecepcion As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtRif As System.Windows.Forms.TextBox
    Friend WithEvents TxtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents LblIdProv As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbTipoDoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtNroControl As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DtVence As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmbDeuda As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtTasa As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents CmbUbica As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAgregarLinea As System.Windows.Forms.Button
    Friend WithEvents DbCompra As System.Windows.Forms.DataGridView
    Friend WithEvents LblSubTotal As System.Windows.Forms.Label
    Friend WithEvents LblImpuesto As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnAbrir As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnAplicar As System.Windows.Forms.Button
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

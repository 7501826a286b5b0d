<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrdenC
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
        Me.Txtordensita = New System.Windows.Forms.TextBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbMoneda = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtRif = New System.Windows.Forms.TextBox()
        Me.TxtProveedor = New System.Windows.Forms.TextBox()
        Me.LblIdProv = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtObserva = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.LblProducto = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.BtnAgregarLinea = New System.Windows.Forms.Button()
        Me.DbOrden = New System.Windows.Forms.DataGridView()
        Me.LblSubTotal = New System.Windows.Forms.Label()
        Me.LblImpuesto = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnAbrir = New System.Windows.Forms.Button()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnAnular = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbOrden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.Text = "Orden Nº"
        '
        'Txtordensita
        '
        Me.Txtordensita.Location = New System.Drawing.Point(78, 9)
        Me.Txtordensita.Name = "Txtordensita"
        Me.Txtordensita.Size = New System.Drawing.Size(80, 20)
        Me.Txtordensita.TabIndex = 0
        Me.Txtordensita.Text = "0"
        Me.Txtordensita.ReadOnly = True
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(170, 12)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(170, 18)
        Me.LblStatus.Text = ""
        Me.LblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(360, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 18)
        Me.Label2.Text = "Fecha"
        '
        'DtFecha
        '
        Me.DtFecha.Location = New System.Drawing.Point(410, 9)
        Me.DtFecha.Name = "DtFecha"
        Me.DtFecha.Size = New System.Drawing.Size(110, 20)
        Me.DtFecha.TabIndex = 1
        Me.DtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(540, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 18)
        Me.Label3.Text = "Moneda"
        '
        'CmbMoneda
        '
        Me.CmbMoneda.Location = New System.Drawing.Point(595, 9)
        Me.CmbMoneda.Name = "CmbMoneda"
        Me.CmbMoneda.Size = New System.Drawing.Size(110, 21)
        Me.CmbMoneda.TabIndex = 2
        Me.CmbMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 18)
        Me.Label4.Text = "RIF Proveedor"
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
        Me.LblIdProv.Size = New System.Drawing.Size(50, 18)
        Me.LblIdProv.Text = "0"
        Me.LblIdProv.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.Text = "Observaciones"
        '
        'TxtObserva
        '
        Me.TxtObserva.Location = New System.Drawing.Point(96, 67)
        Me.TxtObserva.Name = "TxtObserva"
        Me.TxtObserva.Size = New System.Drawing.Size(609, 20)
        Me.TxtObserva.TabIndex = 5
        Me.TxtObserva.MaxLength = 150
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.Text = "Código"
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(66, 101)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(120, 20)
        Me.txtsearch.TabIndex = 6
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(190, 99)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(30, 24)
        Me.BtnBuscar.TabIndex = 7
        Me.BtnBuscar.Text = "..."
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(226, 104)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(300, 18)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(530, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 18)
        Me.Label7.Text = "Cantidad"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(588, 101)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(70, 20)
        Me.txtcant.TabIndex = 8
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(664, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 18)
        Me.Label8.Text = "Costo"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(706, 101)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(90, 20)
        Me.txtcosto.TabIndex = 9
        Me.txtcosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAgregarLinea
        '
        Me.BtnAgregarLinea.Location = New System.Drawing.Point(802, 99)
        Me.BtnAgregarLinea.Name = "BtnAgregarLinea"
        Me.BtnAgregarLinea.Size = New System.Drawing.Size(86, 24)
        Me.BtnAgregarLinea.TabIndex = 10
        Me.BtnAgregarLinea.Text = "&Agregar"
        '
        'DbOrden
        '
        Me.DbOrden.Location = New System.Drawing.Point(12, 132)
        Me.DbOrden.Name = "DbOrden"
        Me.DbOrden.Size = New System.Drawing.Size(876, 330)
        Me.DbOrden.TabIndex = 11
        Me.DbOrden.AllowUserToAddRows = False
        Me.DbOrden.AllowUserToDeleteRows = False
        Me.DbOrden.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbOrden.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbOrden.MultiSelect = False
        Me.DbOrden.ReadOnly = True
        Me.DbOrden.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblSubTotal
        '
        Me.LblSubTotal.Location = New System.Drawing.Point(600, 470)
        Me.LblSubTotal.Name = "LblSubTotal"
        Me.LblSubTotal.Size = New System.Drawing.Size(288, 18)
        Me.LblSubTotal.Text = "0"
        Me.LblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblSubTotal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblImpuesto
        '
        Me.LblImpuesto.Location = New System.Drawing.Point(600, 488)
        Me.LblImpuesto.Name = "LblImpuesto"
        Me.LblImpuesto.Size = New System.Drawing.Size(288, 18)
        Me.LblImpuesto.Text = "0"
        Me.LblImpuesto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblImpuesto.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'LblTotal
        '
        Me.LblTotal.Location = New System.Drawing.Point(600, 506)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(288, 18)
        Me.LblTotal.Text = "0"
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblTotal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 522)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(80, 28)
        Me.BtnNuevo.TabIndex = 12
        Me.BtnNuevo.Text = "&Nueva"
        Me.BtnNuevo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAbrir
        '
        Me.BtnAbrir.Location = New System.Drawing.Point(96, 522)
        Me.BtnAbrir.Name = "BtnAbrir"
        Me.BtnAbrir.Size = New System.Drawing.Size(80, 28)
        Me.BtnAbrir.TabIndex = 13
        Me.BtnAbrir.Text = "A&brir"
        Me.BtnAbrir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(180, 522)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Size = New System.Drawing.Size(80, 28)
        Me.BtnGuardar.TabIndex = 14
        Me.BtnGuardar.Text = "&Guardar"
        Me.BtnGuardar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(264, 522)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(80, 28)
        Me.BtnQuitar.TabIndex = 15
        Me.BtnQuitar.Text = "&Quitar línea"
        Me.BtnQuitar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnAnular
        '
        Me.BtnAnular.Location = New System.Drawing.Point(348, 522)
        Me.BtnAnular.Name = "BtnAnular"
        Me.BtnAnular.Size = New System.Drawing.Size(80, 28)
        Me.BtnAnular.TabIndex = 16
        Me.BtnAnular.Text = "A&nular"
        Me.BtnAnular.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(432, 522)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(80, 28)
        Me.BtnImprimir.TabIndex = 17
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(516, 522)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(80, 28)
        Me.BtnCerrar.TabIndex = 18
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'OrdenC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txtordensita)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtFecha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbMoneda)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtRif)
        Me.Controls.Add(Me.TxtProveedor)
        Me.Controls.Add(Me.LblIdProv)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtObserva)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtcosto)
        Me.Controls.Add(Me.BtnAgregarLinea)
        Me.Controls.Add(Me.DbOrden)
        Me.Controls.Add(Me.LblSubTotal)
        Me.Controls.Add(Me.LblImpuesto)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnAbrir)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.BtnAnular)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "OrdenC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordenes de Compra"
        CType(Me.DbOrden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtordensita As System.Windows.Forms.TextBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtRif As System.Windows.Forms.TextBox
    Friend WithEvents TxtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents LblIdProv As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtObserva As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregarLinea As System.Windows.Forms.Button
    Friend WithEvents DbOrden As System.Windows.Forms.DataGridView
    Friend WithEvents LblSubTotal As System.Windows.Forms.Label
    Friend WithEvents LblImpuesto As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnAbrir As System.Windows.Forms.Button
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents BtnAnular As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class

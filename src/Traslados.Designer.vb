<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Traslados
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
        Me.LblNumero = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblFecha = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbSucursal = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbOrigen = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtResponsable = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBuscartraslado = New System.Windows.Forms.TextBox()
        Me.BtnBuscar = New System.Windows.Forms.Button()
        Me.LblProducto = New System.Windows.Forms.Label()
        Me.LblExiste = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.BtnAgregarLinea = New System.Windows.Forms.Button()
        Me.DbTraslado = New System.Windows.Forms.DataGridView()
        Me.BtnNuevo = New System.Windows.Forms.Button()
        Me.BtnProcesar = New System.Windows.Forms.Button()
        Me.BtnQuitar = New System.Windows.Forms.Button()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        CType(Me.DbTraslado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "Traslado Nº"
        '
        'LblNumero
        '
        Me.LblNumero.Location = New System.Drawing.Point(86, 12)
        Me.LblNumero.Name = "LblNumero"
        Me.LblNumero.Size = New System.Drawing.Size(80, 18)
        Me.LblNumero.Text = "0"
        Me.LblNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(180, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 18)
        Me.Label2.Text = "Fecha"
        '
        'LblFecha
        '
        Me.LblFecha.Location = New System.Drawing.Point(224, 12)
        Me.LblFecha.Name = "LblFecha"
        Me.LblFecha.Size = New System.Drawing.Size(90, 18)
        Me.LblFecha.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "Destino"
        '
        'CmbSucursal
        '
        Me.CmbSucursal.Location = New System.Drawing.Point(86, 39)
        Me.CmbSucursal.Name = "CmbSucursal"
        Me.CmbSucursal.Size = New System.Drawing.Size(250, 21)
        Me.CmbSucursal.TabIndex = 0
        Me.CmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(350, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 18)
        Me.Label4.Text = "Sale de"
        '
        'CmbOrigen
        '
        Me.CmbOrigen.Location = New System.Drawing.Point(404, 39)
        Me.CmbOrigen.Name = "CmbOrigen"
        Me.CmbOrigen.Size = New System.Drawing.Size(130, 21)
        Me.CmbOrigen.TabIndex = 1
        Me.CmbOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 18)
        Me.Label5.Text = "Responsable"
        '
        'TxtResponsable
        '
        Me.TxtResponsable.Location = New System.Drawing.Point(86, 67)
        Me.TxtResponsable.Name = "TxtResponsable"
        Me.TxtResponsable.Size = New System.Drawing.Size(250, 20)
        Me.TxtResponsable.TabIndex = 2
        Me.TxtResponsable.MaxLength = 100
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.Text = "Código"
        '
        'TxtBuscartraslado
        '
        Me.TxtBuscartraslado.Location = New System.Drawing.Point(66, 101)
        Me.TxtBuscartraslado.Name = "TxtBuscartraslado"
        Me.TxtBuscartraslado.Size = New System.Drawing.Size(120, 20)
        Me.TxtBuscartraslado.TabIndex = 3
        '
        'BtnBuscar
        '
        Me.BtnBuscar.Location = New System.Drawing.Point(190, 99)
        Me.BtnBuscar.Name = "BtnBuscar"
        Me.BtnBuscar.Size = New System.Drawing.Size(30, 24)
        Me.BtnBuscar.TabIndex = 4
        Me.BtnBuscar.Text = "..."
        '
        'LblProducto
        '
        Me.LblProducto.Location = New System.Drawing.Point(226, 104)
        Me.LblProducto.Name = "LblProducto"
        Me.LblProducto.Size = New System.Drawing.Size(330, 18)
        Me.LblProducto.Text = ""
        Me.LblProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'LblExiste
        '
        Me.LblExiste.Location = New System.Drawing.Point(560, 104)
        Me.LblExiste.Name = "LblExiste"
        Me.LblExiste.Size = New System.Drawing.Size(120, 18)
        Me.LblExiste.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(684, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 18)
        Me.Label7.Text = "Cantidad"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(740, 101)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(60, 20)
        Me.txtcant.TabIndex = 5
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnAgregarLinea
        '
        Me.BtnAgregarLinea.Location = New System.Drawing.Point(806, 99)
        Me.BtnAgregarLinea.Name = "BtnAgregarLinea"
        Me.BtnAgregarLinea.Size = New System.Drawing.Size(82, 24)
        Me.BtnAgregarLinea.TabIndex = 6
        Me.BtnAgregarLinea.Text = "&Agregar"
        '
        'DbTraslado
        '
        Me.DbTraslado.Location = New System.Drawing.Point(12, 132)
        Me.DbTraslado.Name = "DbTraslado"
        Me.DbTraslado.Size = New System.Drawing.Size(876, 370)
        Me.DbTraslado.TabIndex = 7
        Me.DbTraslado.AllowUserToAddRows = False
        Me.DbTraslado.AllowUserToDeleteRows = False
        Me.DbTraslado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbTraslado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbTraslado.MultiSelect = False
        Me.DbTraslado.ReadOnly = True
        Me.DbTraslado.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        '
        'BtnNuevo
        '
        Me.BtnNuevo.Location = New System.Drawing.Point(12, 520)
        Me.BtnNuevo.Name = "BtnNuevo"
        Me.BtnNuevo.Size = New System.Drawing.Size(80, 28)
        Me.BtnNuevo.TabIndex = 8
        Me.BtnNuevo.Text = "&Nuevo"
        Me.BtnNuevo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnProcesar
        '
        Me.BtnProcesar.Location = New System.Drawing.Point(96, 520)
        Me.BtnProcesar.Name = "BtnProcesar"
        Me.BtnProcesar.Size = New System.Drawing.Size(80, 28)
        Me.BtnProcesar.TabIndex = 9
        Me.BtnProcesar.Text = "&Procesar"
        Me.BtnProcesar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnQuitar
        '
        Me.BtnQuitar.Location = New System.Drawing.Point(180, 520)
        Me.BtnQuitar.Name = "BtnQuitar"
        Me.BtnQuitar.Size = New System.Drawing.Size(80, 28)
        Me.BtnQuitar.TabIndex = 10
        Me.BtnQuitar.Text = "&Quitar línea"
        Me.BtnQuitar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnImprimir
        '
        Me.BtnImprimir.Location = New System.Drawing.Point(264, 520)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(80, 28)
        Me.BtnImprimir.TabIndex = 11
        Me.BtnImprimir.Text = "&Imprimir"
        Me.BtnImprimir.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(348, 520)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(80, 28)
        Me.BtnCerrar.TabIndex = 12
        Me.BtnCerrar.Text = "&Cerrar"
        Me.BtnCerrar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        '
        'Traslados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblNumero)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblFecha)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbSucursal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbOrigen)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtResponsable)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBuscartraslado)
        Me.Controls.Add(Me.BtnBuscar)
        Me.Controls.Add(Me.LblProducto)
        Me.Controls.Add(Me.LblExiste)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtcant)
        Me.Controls.Add(Me.BtnAgregarLinea)
        Me.Controls.Add(Me.DbTraslado)
        Me.Controls.Add(Me.BtnNuevo)
        Me.Controls.Add(Me.BtnProcesar)
        Me.Controls.Add(Me.BtnQuitar)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.BtnCerrar)
        Me.Name = "Traslados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Traslado de Productos"
        CType(Me.DbTraslado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblNumero As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblFecha As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtResponsable As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtBuscartraslado As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents LblProducto As System.Windows.Forms.Label
    Friend WithEvents LblExiste As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents BtnAgregarLinea As System.Windows.Forms.Button
    Friend WithEvents DbTraslado As System.Windows.Forms.DataGridView
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnProcesar As System.Windows.Forms.Button
    Friend WithEvents BtnQuitar As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
End Class
